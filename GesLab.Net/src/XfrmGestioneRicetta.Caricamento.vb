' Sets up the loading and closing of the prescription form and encrypts a PIN for sending. On load
' it checks the database connection, makes sure a facility (Struttura) is set, and fills the
' process and doctor combos. Per-form data lives in a SQL table named by NomeTabellaTmp. The grid
' and the ticket totals are read from that table, and it is dropped again when the form closes.
' Struttura is shared across child forms and is cleared when the last one closes.
Imports DevExpress.LookAndFeel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.RichEdit.Model.History
Imports DevExpress.XtraEditors.Repository
Imports System.Text
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.Reflection.Emit
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Windows.Forms.Design
Imports System.Security.Cryptography
Imports GesLab.Net.FEService
Imports System.Xml.Serialization
Imports System.Data.Common
Imports Bridator.Framework.Base.Serv_B2B.InvoicingBaseTypes
Imports DevExpress.XtraReports.Design
Imports DevExpress.Printing.Core.PdfExport.Metafile
Imports Media.Base.Framework

Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Trims the PIN, takes its ASCII bytes and encrypts them with PKCS#1 v1.5 padding, using the
    ''' public key of the certificate file in the Cer folder under the startup path. The result is
    ''' returned as Base64. The cast throws if the key is not an RSACryptoServiceProvider.
    ''' </summary>
    Private Function CifraPinCode(ByVal PinCodeInChiaro As String)
        Dim rs As RSACryptoServiceProvider
        rs = New RSACryptoServiceProvider()
        Dim Cert As New X509Certificates.X509Certificate2(System.Windows.Forms.Application.StartupPath & "\Cer\SanitelCF.cer")
        rs = CType(Cert.PublicKey.Key, RSACryptoServiceProvider)
        Dim toEncrypt = Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim())
        Dim encripted = rs.Encrypt(toEncrypt, False)
        Return Convert.ToBase64String(encripted)
    End Function

    Private Sub CaricaGrigliaPrestazioni()
        Dim cn = New SqlConnection(GetConnectionString())
        Dim sql As String = ""
        ' statoDesc maps statoPresc 1 to "to dispense" and 2 to "dispensed". Any other value, NULL
        ' included, becomes "not dispensed".
        sql = "SELECT idDettaglio, codCatalogoErog as codiceesame, descrProdPrestErog as descesame,qtaErogata, prezzo, statoPresc," &
            "(case when statoPresc=1 then 'Prescrizione da Erogare' else case when statoPresc=2 then 'Prescrizione Erogata' else 'Prescrizione non Erogata' end end) as statoDesc,[dataIniErog],[dataFineErog] "
        sql = sql & " FROM [" & NomeTabellaTmp & "]"
        Try
            Dim ds = New DataSet
            Dim da = New SqlDataAdapter(sql, cn)
            da.Fill(ds, "griglia")
            gridVista.DataSource = ds.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        ' If the grid fill fails, a message is shown and the totals below still run. Errors here
        ' have no Catch, so they propagate once the Finally closes the connection.
        Try
            cn.Open()
            'totale ticket
            sql = "SELECT isnull(sum(Prezzo*qtaErogata),0)  FROM [" & NomeTabellaTmp & "]"
            txtTotTicket.Text = EseguiScalarDoubleSql(cn, sql, Nothing)
            sql = "SELECT isnull(sum(Prezzo*qtaErogata),0)  FROM [" & NomeTabellaTmp & "] Where statoPresc=2"
            txtTotErogato.Text = EseguiScalarDoubleSql(cn, sql, Nothing)
            'fine Totale Ticket Erogato
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    Private Sub XfrmGestioneRicette_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cn As SqlConnection = New SqlConnection(GetConnectionString())
        ' Cleanup is skipped when the MDI parent is closing.
        If e.CloseReason <> System.Windows.Forms.CloseReason.MdiFormClosing Then
            Try
                cn.Open()
                ' The table is dropped only if it exists, so a form whose table was never created
                ' closes without error. A failure is swallowed after closing the connection.
                Dim sql As String = "If EXISTS(SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'" + "[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
                sql = sql & " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
                EseguiComandoSql(cn, sql, Nothing)
            Catch ex As Exception
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            Finally
                cn.Dispose()
            End Try
            m_ChildFormNumber = m_ChildFormNumber - 1
            ' The shared Struttura is released only when the last child form closes.
            If m_ChildFormNumber = 0 Then Struttura = Nothing
        End If
    End Sub

    Private Sub XfrmGestioneRicette_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Exits before any temporary table is created.
        If Not TestConnessione() Then
            MyBase.Close()
            Exit Sub
        End If

        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If
        ' Struttura must already be set here, otherwise this throws.
        lblNomeStruttura.Text = Struttura.NomeStruttura

        'creo tabella temporanea prestazioni
        CreaTmpTab()

        'Combo Processo
        LoadCombo(cmbprocesso, "Processi", "Select * From tabStatoProcesso order by CodProcesso", "DescProcesso", "CodProcesso")
        cmbprocesso.SelectedIndex = -1

        LoadCombo(cmbMedici, "Medici", "Select * From MediciStruttura Where IdStruttura=" & Struttura.IdStruttura & " Order by Nominativo", "Nominativo", "IdMedico")
        cmbMedici.SelectedIndex = -1

        BudgetAnnuale = CInt(LeggiBudgetAnnuale())

    End Sub

End Class
