#Region " Imports "

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Messaggi

#End Region

#Region " Classe Form Informazioni "

''' <summary>
''' Classe Form informazioni di sistema
''' </summary>
''' <remarks>
''' Contiene informazioni dettagliate sul sistema su cui gira il programma principale.:
''' Hardware disponibile, Versione di S.O., CPU, ecc.
''' </remarks>
Public Class FrmInfo
    Inherits Form

#Region " Costruttori "
    ''' <summary>
    ''' Fills the text box with the system details and hides the support button when no support
    ''' address is set.
    ''' </summary>
    Public Sub New(ByVal bolCalcoliAttivi As Boolean)

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' If collecting the details fails, the error text is shown instead, so the dialog still
        ' opens.
        Try
            Me.txtSystemInfo.Text = SHRInformazioni.InformazioniSistema()
        Catch inEX As Exception
            Me.txtSystemInfo.Text = inEX.Message
        End Try

        ' Caret goes to the start with nothing selected.
        Me.txtSystemInfo.SelectionStart = 0
        Me.txtSystemInfo.SelectionLength = 0

        ' Without an address the support button is hidden. Close takes bridator slot at x 217, and the
        ' panel shrinks to Close's right edge: 217 + 95 = 312.
        If SHRHotWeb.URL = String.Empty Then
            Me.btnHotWeb.Enabled = False
            Me.btnHotWeb.Visible = False
            Me.btnChiudi.Location = Me.btnHotWeb.Location
            Me.pnlBottoni.Width = Me.btnChiudi.Left + Me.btnChiudi.Width
        End If

        ' Centres the buttons using integer division. Full row: (462 - 420) \ 2 = 21. Without
        ' support: (462 - 312) \ 2 = 75.
        Me.pnlBottoni.Left = (Me.pnlBottom.ClientSize.Width - Me.pnlBottoni.Width) \ 2

    End Sub
#End Region

#Region " Gestori Eventi "

    ''' <summary>
    ''' gestione cursore sulla form per uscita con tasto ESC
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Esc also closes the form while the text box has focus.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' copia le informazioni dentro il notepad
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCopia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopia.Click

        ' The text is written after a timestamp and a blank line.
        Dim sbLogError As New Text.StringBuilder()

        sbLogError.Append(Now.ToString)
        sbLogError.Append(vbCrLf)
        sbLogError.Append(vbCrLf)
        sbLogError.Append(txtSystemInfo.Text)

        Dim strFileInfo As String = "Info.log"
        SHRInformazioni.CopiaNelNotepad(sbLogError, strFileInfo)
        sbLogError = Nothing

    End Sub

    ''' <summary>
    ''' comprime le informazioni dentro file zip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnZip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZip.Click
        SHRInformazioni.CreateZip(Me, "LogErrori.zip", Me.txtSystemInfo.Text)
    End Sub

    ''' <summary>
    ''' crea zip delle informazioni e assistenza hotweb -> mail
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnHotWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHotWeb.Click
        ' If the zip cannot be created, nothing is sent, and any failure is only reported to the
        ' user.
        Try
            Dim strFileZip As String
            strFileZip = SHRHotWeb.CreateZipFile(Me, txtSystemInfo.Text)
            SHRHotWeb.SendFile(strFileZip)
        Catch ex As Exception
            MsgBox("Operazione non riuscita" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' chiusura della form delle info
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

#End Region

End Class

#End Region
