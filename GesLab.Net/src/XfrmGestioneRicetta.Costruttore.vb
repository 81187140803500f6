Imports Media.B2B.Framework
Imports Media.Base.Framework


Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

    'Richiesto da Progettazione Windows Form

#Region "COMPONENTI"

    ''' <summary>
    ''' The user id prefix gives each user a separate temporary table; it is set before
    ''' InitializeComponent runs.
    ''' </summary>
    Private NomeTabellaTmp As String = modPrivato.Utente.idUtente & "_tmpRicetteDet"

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
