' Registers a new patient through a dialog. Saving first looks up the entered tax code in
' Pazienti, then checks the required fields, then inserts the record with parameters. It reads the
' new identity back into txtIdPaziente and closes with OK. A helper dialog can fill in the tax
' code and personal data, and the tax code is checked by Cf when its field loses focus.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports Media.Base.Framework

Public Class XfrmAddPaziente

    ''' <summary>
    ''' Checker instance used when the tax code field loses focus.
    ''' </summary>
    Private Cf As New CodiceFiscale

    Private Sub btnEsegui_Click(sender As Object, e As EventArgs) Handles btnEsegui.Click

        AggiungiPaziente()

    End Sub

    ''' <summary>
    ''' Gathers the name of every empty required field into one message, so the user sees all of
    ''' them at once. For example, if both fields are empty the message lists two lines after the
    ''' header. The function then returns False.
    ''' </summary>
    Private Function Ctrl_Obb() As Boolean
        'Controllo vari campi obbligatori

        Dim _msg As String = ""

        If txtCodFisc.Text = "" Then
            _msg += "Codice Fiscale" & vbCrLf
        End If
        If txtNominativo.Text = "" Then
            _msg += "Nominativo" & vbCrLf
        End If

        If _msg <> "" Then
            _msg = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & _msg

            Messaggi.Critico(_msg, "Attenzione!")

            Return False
        End If

        Return True


    End Function

    ''' <summary>
    ''' Returns True when a row with this tax code has a positive IdPaziente. With no matching row,
    ''' ExecuteScalar gives Nothing, which CInt turns into 0, so the result is False. Errors are
    ''' rethrown to the caller after Finally closes the connection.
    ''' </summary>
    Private Function EsistenzaCF() As Boolean
        Dim cn As New SqlConnection(Privato.GetConnectionString())
        Dim cmd As New SqlCommand()

        Try
            cn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = "Select IdPaziente From Pazienti Where [CFPaziente]=@CFPaziente"
            cmd.Parameters.AddWithValue("@CFPaziente", txtCodFisc.Text)

            Dim _idPaziente As Integer = CInt(cmd.ExecuteScalar)

            If _idPaziente > 0 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            Throw
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' The steps run in this order: duplicate check, then required fields, then insert. An
    ''' exception during the duplicate check is shown to the user and ends the save.
    ''' </summary>
    Private Sub AggiungiPaziente()

        Dim _esiste As Boolean
        Try
            _esiste = EsistenzaCF()
        Catch ex As Exception
            Messaggi.Info("Errore in fase di verifica codice fiscale:" & ex.Message, "Attenzione!")
            Exit Sub
        End Try
        If _esiste Then
            Messaggi.Info("Paziente già presente in anagrafica", "Attenzione!")
            Exit Sub
        End If

        'Controllo Dati obbligatori
        If Not Ctrl_Obb() Then Exit Sub

        Dim _q As String = ""

        Dim cn As New SqlConnection(Privato.GetConnectionString())
        Dim cmd As New SqlCommand()

        Try

            cn.Open()

            ' The column list and the VALUES list are built in step, so each placeholder must sit
            ' at its column's position. For example, @CFPaziente is followed by the literal 0 for
            ' Obsoleto.
            _q = "INSERT INTO [Pazienti]" &
                   "([Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[Obsoleto],[Telefono],[DataNascita],[DocumentoIdentita],[Note]) Values("
            _q += "@Nominativo,"
            cmd.Parameters.AddWithValue("@Nominativo", txtNominativo.Text)
            _q += "@Indirizzo,"
            cmd.Parameters.AddWithValue("@Indirizzo", txtIndirizzo.Text)
            _q += "@Cap,"
            cmd.Parameters.AddWithValue("@Cap", txtCap.Text)
            _q += "@Localita,"
            cmd.Parameters.AddWithValue("@Localita", txtLocalita.Text)
            _q += "@Provincia,"
            cmd.Parameters.AddWithValue("@Provincia", txtPr.Text)
            _q += "@CFPaziente,0,"
            cmd.Parameters.AddWithValue("@CFPaziente", txtCodFisc.Text)

            _q += "@Telefono,"
            cmd.Parameters.AddWithValue("@Telefono", txtTelefono.Text)
            ' A birth year before 1900 is written as a literal Null, and in that case no
            ' @DataNascita parameter is added.
            If IsNothing(txtData.DateTime) Or txtData.DateTime.Year < 1900 Then
                _q += "Null,"
            Else
                _q += "@DataNascita,"
                cmd.Parameters.AddWithValue("@DataNascita", txtData.DateTime.ToString("dd/MM/yyyy"))
            End If


            ' DocumentoIdentita and Note both receive empty strings.
            _q += "'','');" ' Documento identità

            ' This second statement in the same batch returns the identity created by the insert,
            ' and ExecuteScalar reads it.
            _q += "SELECT SCOPE_IDENTITY()"

            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.CommandText = _q
            Me.txtIdPaziente.Text = cmd.ExecuteScalar.ToString


            cn.Close()

            Messaggi.Info("Dati paziente salvati con successo", "Messaggio...")

            ' OK tells the caller that a patient was saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception

            Messaggi.Info("Errore in fase di salvataggio record:" & ex.Message, "Attenzione!")

        Finally
            cn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' On OK, copies the calculator's tax code and data into this form, upper-casing the name
    ''' parts, town and province. Nominativo becomes the surname, a space, then the first name.
    ''' </summary>
    Private Sub btnCreaCodiceFiscale_Click(sender As Object, e As EventArgs) Handles btnCreaCodiceFiscale.Click

        Dim _ObjCalc As New XfrmCalcoloCodFisc

        If _ObjCalc.ShowDialog = DialogResult.OK Then

            txtCodFisc.Text = _ObjCalc.txtCodFiscale.Text

            txtNominativo.Text = UCase(_ObjCalc.txtCognome.Text) & " " & UCase(_ObjCalc.txtNome.Text)

            txtLocalita.Text = UCase(_ObjCalc.txtComune.Text)
            txtPr.Text = UCase(_ObjCalc.txtPr.Text)
            txtData.DateTime = _ObjCalc.txtDataNascita.DateTime
            txtCap.Text = _ObjCalc.txtCap.Text

            txtIndirizzo.Focus()

        End If

        ' Disposed only after bridator fields have been copied.
        _ObjCalc.Dispose()

    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blank input is skipped. Otherwise an invalid code only triggers a warning, and focus is not
    ''' held in the field.
    ''' </summary>
    Private Sub txtCodFisc_LostFocus(sender As Object, e As EventArgs) Handles txtCodFisc.LostFocus

        If Trim(txtCodFisc.Text) = "" Then Exit Sub

        If Not Cf.Check(txtCodFisc.Text) Then
            Messaggi.Critico("Attenzione!Codice Fiscale Errato", "Messaggio...")
        End If

    End Sub

End Class
