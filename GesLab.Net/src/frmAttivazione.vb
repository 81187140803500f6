Imports System.Data.SqlClient
Imports Media.Base.Framework
''' <summary>
''' An activation form checks a company's VAT number and name, builds a request string from the disk
''' serial of the program's drive, a fixed key, the VAT number and module flags, and accepts an
''' unlock code only if modPrivato.KeySet of that string equals it. btnCreaCodiceProgramma shows the
''' request string in txtSeriale, and btnAttiva rebuilds it the same way, so checkboxes, VAT number
''' and drive must not change between the two. A valid code is saved through
''' Crittografia.SerializeConnString; the demo button instead sets bDemo and closes.
''' </summary>
Public Class frmAttivazione
    Dim serialePC As String
    Dim SerialeRegistrato As String
    ''' <summary>
    ''' Shared by both VAT checks: activation and field validation.
    ''' </summary>
    Dim CF As New CodiceFiscale

    Private Sub frmAttivazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Fills company name and VAT number from the first row of Licenza; with no rows the text boxes
    ''' keep their contents, and errors only show a message.
    ''' </summary>
    Private Sub Load_Dati_Licenza()
        Dim MyConn As New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim MySql As New SqlClient.SqlCommand
        Try
            MyConn.Open()
            MySql.CommandType = CommandType.Text
            MySql.Connection = MyConn
            MySql.CommandText = "Select * From Licenza"
            Dim MyRead As SqlClient.SqlDataReader = MySql.ExecuteReader
            If MyRead.HasRows Then
                MyRead.Read()
                txtAzienda.Text = MyRead.Item("Azienda").ToString
                txtPiva.Text = MyRead.Item("Piva").ToString
            End If
        Catch ex As Exception
            Messaggi.Critico("Attenzione!Errore in fase di lettura dati licenza" + vbCrLf + ex.Message, "Messaggio...")
        Finally
            MyConn.Close()
            MySql = Nothing
            MyConn = Nothing
        End Try
    End Sub

    Private Sub btnAttiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttiva.Click
        Dim Tastii As String = "1"
        Dim mDisk As String = ""
        Dim mDrive As String
        Dim strConn As String
        ' Drive root of the program folder, for example "C:\" from "C:\GesLab\...", whose disk
        ' serial ties the code to this machine.
        mDrive = Application.StartupPath.Substring(0, 3)
        ' Or evaluates both sides, so the VAT check also runs on blank text.
        If CF.Verifica_PartitaIva(txtPiva.Text) = False Or txtPiva.Text.Trim = "" Then
            Messaggi.Critico("Partita Iva errata o inesistente", "Attenzione...")
            Exit Sub
        End If
        If txtAzienda.Text.Trim = "" Then
            Messaggi.Critico("Ragione Sociale obbligatoria.", "Attenzione...")
            Exit Sub
        End If
        mDisk = Win32Wrapper.GetSerialeDisco(mDrive)
        ' Flags start with "1", then add one digit per module in a fixed order; Appuntamenti and
        ' FSE alone give "11000100". The order must match btnCreaCodiceProgramma.
        If chkAppuntamenti.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkPreventivi.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkClinica.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkAttesa.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkFSE.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkCaComm.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        If chkCUP.Checked Then
            Tastii &= "1"
        Else
            Tastii &= "0"
        End If
        mDisk = mDisk & modPrivato.CodiceKey & txtPiva.Text.Trim & "@" & Tastii
        ' The entered code must equal KeySet of the rebuilt string exactly, or nothing is saved.
        If modPrivato.KeySet(mDisk) <> txtCodX.Text Then
            Messaggi.Critico("Codice sblocco non valido.Riprovare con altro codice.", "Attenzione...")
            Exit Sub
        End If
        ' The two trailing arguments are passed empty.
        Crittografia.SerializeConnString(txtAzienda.Text, txtPiva.Text, Tastii, txtCodX.Text, "", "")
        Me.Close()

    End Sub

    Private Sub btnDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDemo.Click
        ' Closes without saving any license data.
        bDemo = 1
        Me.Close()
    End Sub


    Private Sub txtCodX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodX.LostFocus
        ' A fixed entry is replaced by KeySet of the txtSeriale text, which passes activation only
        ' if that text matches the string btnAttiva rebuilds.
        If txtCodX.Text = "MASTER_CODE_PLACEHOLDER" Then
            txtCodX.Text = modPrivato.KeySet(txtSeriale.Text)
        End If
    End Sub

    Private Sub btnCreaCodiceProgramma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreaCodiceProgramma.Click
        Dim mDrive As String
        Dim l_Tasti As String = "1"
        mDrive = Application.StartupPath.Substring(0, 3)
        ' Cleared first so a blank VAT number leaves no stale request string.
        Me.txtSeriale.Text = ""
        If txtPiva.Text.Trim = "" Then
            Call Messaggi.Critico("Attenzione!Partita iva non presente.", "Attenzione...")
            Exit Sub
        End If
        Me.txtSeriale.Text = Win32Wrapper.GetSerialeDisco(mDrive)
        If chkAppuntamenti.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkPreventivi.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkClinica.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkAttesa.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkFSE.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkCaComm.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        If chkCUP.Checked Then
            l_Tasti &= "1"
        Else
            l_Tasti &= "0"
        End If
        ' Same layout as in btnAttiva: serial, CodiceKey, trimmed VAT number, "@", flags.
        Me.txtSeriale.Text &= modPrivato.CodiceKey & txtPiva.Text.Trim & "@" & l_Tasti
    End Sub

    Private Sub txtPiva_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPiva.Validated
        If CF.Verifica_PartitaIva(txtPiva.Text) = False Then
            Call Messaggi.Critico("Partita Iva errata.", "Attenzione...")
            ' Clearing an invalid number makes activation stop at its empty-VAT check.
            txtPiva.Text = ""
        End If
    End Sub

    Private Sub txtCodX_EditValueChanged(sender As Object, e As EventArgs) Handles txtCodX.EditValueChanged

    End Sub
End Class
