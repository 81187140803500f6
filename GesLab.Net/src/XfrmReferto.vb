' Partial, designer-managed half of a DevExpress form. It releases the designer's component
' container on disposal and holds the form-wide state: a per-user temporary table name, a
' certificate, a ClsRicette helper, an off-screen RichEditControl, two byte buffers for document
' and PDF content, and referral, patient and NRE values.
Imports System.ComponentModel
Imports System.Net.Http
Imports System.Security.Cryptography.X509Certificates

Imports Ionic.Zip
Imports Newtonsoft.Json.Linq

Imports DevExpress.Drawing
Imports DevExpress.Pdf
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and only if the designer created
        ' the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Evaluated when the form is constructed, so Utente.idUtente must already be set; for example,
    ''' idUtente 42 gives "42_tmpRicetteDet".
    ''' </summary>
    Private NomeTabellaTmp As String = CStr(Utente.idUtente) & "_tmpRicetteDet"
    Private FormAutomatico As Boolean = False

    ' Property utili per la compilazione della/e ricetta/e --------------------------------------------
    Private CertificatoMedico As X509Certificate2
    Private GestioneRicetta As New ClsRicette

    Public Event queryChanged As EventHandler

    Private Modello As New RichEditControl

    Private Medico As sMedico

    ''' <summary>
    ''' Both buffers start as Nothing, so readers must handle the not-yet-loaded case.
    ''' </summary>
    Dim imageRefertoDoc As Byte() = Nothing
    Dim imageRefertoPdf As Byte() = Nothing

    Dim _IdReferto As Integer
    Dim _IdPaziente As Integer
    Dim _NRE As String

    ''' <summary>
    ''' Field initializers above have already run when InitializeComponent builds the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
