' Part of the form class holding its working state and a required-field check. Two temporary table
' names are built from the current user's id. Setting sCFPaziente stores the value in CFPaziente
' and raises queryChanged, so listeners react to each assignment. Ctrl_Obb checks required fields,
' shows one combined critical message and returns whether saving may continue.
Imports Bridator.Framework.Base.Serv_B2B.InvoicingBaseTypes
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.Docs
Imports Media.B2B.Framework
Imports B2B = Media.B2B.Framework.B2BDb
Imports Media.Base.Framework
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.Pdf
Imports System.Drawing
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Runtime.CompilerServices

Partial Public Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Varibili Clinica"

    '*******************************CARTELLA CLINICA***************************
    Private _nomeTabellaPrestazioniTmp As String = CStr(modPrivato.Utente.idUtente) & "_tmpPrestazioni"
    ''' <summary>
    ''' Prefixing the user id keeps each user's table names apart, e.g. user id 5 gives
    ''' "5_tmpIncassi".
    ''' </summary>
    Private _nomeTabellaIncassiTmp As String = CStr(modPrivato.Utente.idUtente) & "_tmpIncassi"
    Private Modello As New DevExpress.XtraRichEdit.RichEditControl
    Public Property sCFPaziente As String
        Get
            Return CFPaziente
        End Get
        Set(value As String)
            CFPaziente = value
            ' The event fires on every set, even when the value has not changed.
            RaiseEvent queryChanged(Me, New EventArgs())
        End Set
    End Property

#End Region


    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere qualunque istruzione di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    '''''''''''''''''''''''''CONTROLLI OBBLIGATORI''''''''''''''''''''''''''''
    Private Function Ctrl_Obb() As Boolean
        ' Collects the missing field names, one per line; it stays empty only when all checks
        ' pass.
        Dim msg As String = ""
        'CAMPI OBBLIGATORI PER PER TUTTI I CLIENTI
        If (txtPaziente.Text = "") Then
            msg += "Nome Paziente" & vbCrLf
        End If

        ' An empty txtPaziente gives the "Nome Paziente" line, shows the warning and returns
        ' False.
        If msg <> "" Then
            msg = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & msg
            Messaggi.Critico(msg, "Attenzione!")
            Return False
        Else
            Return True
        End If
    End Function


End Class
