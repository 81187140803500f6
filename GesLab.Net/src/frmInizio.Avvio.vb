Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports Media.Base.Framework

Partial Public Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Avvio della procedura: impostazioni (GesLab.Ini), connessione, creazione del database se
    ''' manca, adeguamento archivi, accesso dell'utente, scelta della struttura e barra di stato.
    ''' Se un passo non riesce (o l'utente esce) la procedura si chiude.
    ''' </summary>
    Private Sub frmInizio_Load(sender As Object, e As EventArgs) Handles Me.Load
        NomeComputer = Environment.MachineName
        AnnoGestione = Date.Today.Year.ToString
        If Not Leggi_File_Ini() Then
            ' senza GesLab.Ini si chiedono le impostazioni (XfrmIniFile scrive il file e lo rilegge)
            m_ChildFormNumber += 1
            XfrmIniFile.ShowDialog(Me)
            If Not Leggi_File_Ini() Then ChiudiProcedura() : Exit Sub
        End If
        Leggi_File_Ini_Stanza()
        If Not TestConnessione() Then
            If Not MasterTestConnessione() Then ChiudiProcedura() : Exit Sub
            XfrmCreaDb.ShowDialog(Me)
        End If
        Adegua_Archivi()
        If Not Accesso() Then ChiudiProcedura() : Exit Sub
        CaricaStruttura()
        stsPrg.Text = "GesLab.Net " & Application.ProductVersion
        stsUtente.Text = Utente.User
        stsServer.Text = Serverdb
        stsAnnoGestione.Text = AnnoGestione
    End Sub

    ''' <summary>
    ''' Struttura di lavoro, all'avvio e dal ribbon quando la chiusura dell'ultima maschera l'ha svuotata:
    ''' l'utente senza struttura (amministratore) la sceglie; gli altri lavorano sulla propria.
    ''' </summary>
    Private Sub CaricaStruttura()
        If Utente.IdAzienda = 0 Then
            Using Scelta As New frmSelezionaStruttura With {.SceltaMenu = 1}
                Scelta.ShowDialog(Me)
            End Using
        Else
            Leggi_Struttura(Utente.IdAzienda)
        End If
        stsAzienda.Text = Struttura.NomeStruttura
    End Sub

    ''' <summary>
    ''' Chiude la procedura durante l'avvio: la chiusura avviene appena parte il ciclo dei messaggi.
    ''' </summary>
    Private Sub ChiudiProcedura()
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    ''' <summary>
    ''' Chiede utente e password finché sono giusti o si esce. Una password scaduta o da cambiare
    ''' al prossimo accesso si sostituisce con XfrmNewPassword.
    ''' </summary>
    Private Function Accesso() As Boolean
        Dim Login As New frmLogin
        Login.txtUtente.Text = Leggi_UltimoAccesso()
        Do While Login.ShowDialog(Me) = DialogResult.OK
            Dim CambioPassword As Boolean = False
            Using cn As New SqlConnection(GetConnectionString), cmd As New SqlCommand("Select * From Utenti Where Utente=@Utente", cn)
                cmd.Parameters.AddWithValue("@Utente", Login.txtUtente.Text.Trim)
                cn.Open()
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read AndAlso ValoreCampo(Of String).Value(dr("Password"), "") = Login.txtPassword.Text Then
                        Utente.idUtente = dr("IdUtente")
                        Utente.User = dr("Utente")
                        Utente.IdAzienda = ValoreCampo(Of Long).Value(dr("IdStruttura"), 0)
                        Utente.TipoUtente = ValoreCampo(Of Long).Value(dr("TipoUtente"), 0)
                        Utente.IdMedico = ValoreCampo(Of Long).Value(dr("IdMedico"), 0)
                        CambioPassword = ValoreCampo(Of Date).Value(dr("DataScadenzaPassword"), Date.MaxValue) < Date.Today OrElse
                                         ValoreCampo(Of Integer).Value(dr("CambioPasswordProssimoAccesso"), 0) = 1
                    Else
                        Utente = New strUtente
                    End If
                End Using
            End Using
            If Utente.idUtente <> 0 Then
                If CambioPassword AndAlso XfrmNewPassword.ShowDialog(Me) <> DialogResult.OK Then Return False
                SalvaUltimoAccesso(Utente.User)
                Return True
            End If
            Messaggi.Errore("Utente o password errati.", "Accesso")
            Login.txtPassword.Text = ""
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Impostazione configurazione: XfrmIniFile, una sola istanza, figlia della finestra principale.
    ''' </summary>
    Private Sub btnConfig_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnConfig.ItemClick
        If VerificaFormAperto("XfrmIniFile") Then Exit Sub
        m_ChildFormNumber += 1
        Dim frm As New XfrmIniFile With {.MdiParent = Me}
        frm.Show()
    End Sub

End Class
