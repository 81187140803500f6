' Declares the designer part of a DevExpress form with controls for deleting a document, a Bollo
' checkbox with a CalcEdit amount, four payment radio buttons and a search by invoice id. It also
' keeps per-instance fields about automatic documents, exposes queryChanged, builds its controls
' in the constructor and releases designer-owned components on disposal.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Base
Imports System.Security.Cryptography
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class xfrmDocumentiFiscali
    Inherits DevExpress.XtraEditors.XtraForm

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnEliminaDocumento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkBollo As System.Windows.Forms.CheckBox
    Friend WithEvents txtBollo As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdBancomat As RadioButton
    Friend WithEvents rdContanti As RadioButton
    Friend WithEvents rdAssegno As RadioButton
    Friend WithEvents rdBonifico As RadioButton
    Friend WithEvents btnCerca As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtIdFattura As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpPagamento As DevExpress.XtraEditors.GroupControl

    ''' <summary>
    ''' Computed once when the instance is created, so the prefix reflects the idUtente current at
    ''' that moment and differs per user.
    ''' </summary>
    Dim NomeTabellaTmp As String = modPrivato.Utente.idUtente & "_tmpDocumenti"
    Dim RicettaFatturata As String
    Dim nreAutomatico As String
    Dim TpDocAutomatico As String
    Dim repDocAutomatico As String
    Dim NumDocAutomatico As Long
    Dim DataDocAutomatico As Date
    Dim tipoRicevuta As String
    Dim codiceManuale As String
    Dim descrizioneManuale As String
    Public Event queryChanged As EventHandler

    ''' <summary>
    ''' InitializeComponent must run first; until then every WithEvents control above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips disposal when no component container was created; a False disposing
        ' means finalizer cleanup, where managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
