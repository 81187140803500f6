' Maintains the responsible-sender records in ResponsabiliInvioReferto for the current facility
' (Struttura.IdStruttura): name, tax code, PIN, a role taken from FSE_Ruoli and an optional
' certificate with its key. The form shows one record at a time, loaded through
' LeggiResponsabiliInvioReferto from InitData, Cerca_Record or Scorri_Tabella, and lblId.Text
' holds its key, with "0" meaning a new record. Fields switch between read-only browsing and
' editing through AbilitaDisabilitaCampi, paired with a SystemaToolBar mask that enables the
' matching toolbar buttons. btnSalva_Click chooses INSERT or UPDATE from lblId, and
' CertificatoMedico carries the certificate between loading, selection and saving.
Imports System.Data.SqlClient
Imports System.Security
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.XtraEditors.Controls

Public Class XfrmResponsabiliInvioReferto
    ''' <summary>
    ''' Certificate for the record on screen. It is set when a record is read or a certificate is
    ''' chosen, and cleared by AbblencaCampi and by the remove button; btnSalva_Click decides from
    ''' it what goes into the Certificato and ChiavePrivata columns.
    ''' </summary>
    Dim CertificatoMedico As X509Certificate2
    ''' <summary>
    ''' Builds one line per empty mandatory field so that a single warning can list them all. For
    ''' example, with Nominativo and Ruolo blank, the message names both and the function returns
    ''' False. The PIN is not checked.
    ''' </summary>
    Private Function Ctrl_Obb() As Boolean
        Dim strCampiObbl As String = ""
        If txtNominativo.Text = "" Then
            strCampiObbl = strCampiObbl & "Nominativo" & vbCrLf
        End If
        If txtCodFisc.Text = "" Then
            strCampiObbl = strCampiObbl & "Codice Fiscale" & vbCrLf
        End If
        If txtRuolo.Text = "" Then
            strCampiObbl = strCampiObbl & "Ruolo" & vbCrLf
        End If

        If strCampiObbl <> "" Then
            strCampiObbl = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & strCampiObbl
            Media.Base.Framework.Messaggi.Avviso(strCampiObbl, "Attenzione!")
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads the facility's first record when the form opens, and enables the browse buttons only
    ''' if one exists.
    ''' </summary>
    Private Sub InitData()
        Dim Conn As New SqlConnection(GetConnectionString)
        Dim Cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try

            Conn.Open()
            ' TOP 1 ordered by IdResponsabile loads the lowest id for the current facility. With
            ' no rows, the fields stay empty and the toolbar keeps bridator designer state.
            Cmd.CommandText = "Select TOP 1 * from [ResponsabiliInvioReferto] where IdStruttura=" & Struttura.IdStruttura & " ORDER BY IdResponsabile"
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            dr = Cmd.ExecuteReader
            ' TOP 1 gives at most one pass. Fields are not cleared first, so this relies on the
            ' form's starting empty values.
            While dr.Read
                SystemaToolBar("110011111")
                LeggiResponsabiliInvioReferto(dr)
            End While
            dr.Close()
            Conn.Close()
            dr = Nothing
            Conn = Nothing
        Catch ex As Exception
            Media.Base.Framework.Messaggi.Errore("Errore in fase di lettura anagrafica Responsabile: " & vbCrLf & ex.Message, "Errore...")
        End Try


    End Sub

    ''' <summary>
    ''' Copies one reader row into the controls. DBNull columns leave their control untouched, so
    ''' callers that show a different record clear the fields first with AbblencaCampi.
    ''' </summary>
    Private Sub LeggiResponsabiliInvioReferto(ByVal drtmp As SqlDataReader)

        lblId.Text = drtmp.Item("idResponsabile")
        If Not IsDBNull(drtmp.Item("Nominativo")) Then txtNominativo.Text = drtmp.Item("Nominativo").ToString
        If Not IsDBNull(drtmp.Item("CodiceFiscale")) Then txtCodFisc.Text = drtmp.Item("CodiceFiscale").ToString
        If Not IsDBNull(drtmp.Item("Pincode")) Then txtPinCode.Text = drtmp.Item("Pincode").ToString

        ' LeggiRuolo opens bridator own connection because this reader's connection stays busy while
        ' the reader is open.
        If Not IsDBNull(drtmp.Item("IdRuolo")) Then LeggiRuolo(drtmp.Item("IdRuolo"))

        ' A DBNull certificate leaves both txtCertificato and CertificatoMedico as they were; only
        ' an empty string sets "Non Presente".
        If Not IsDBNull(drtmp.Item("Certificato")) Then
            If drtmp.Item("Certificato").ToString <> "" Then
                txtCertificato.Text = "Presente"
                ' The column holds Base64 PFX bytes opened with an empty password. The Exportable
                ' flag is what lets btnSalva_Click export this same certificate again when the
                ' record is saved.
                CertificatoMedico = New X509Certificate2(Convert.FromBase64String(drtmp.Item("Certificato").ToString), "", X509KeyStorageFlags.Exportable)
            Else
                txtCertificato.Text = "Non Presente"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Looks up the role by id and shows it as "(Valore) RuoloFSE". The id goes into txtRuolo.Tag,
    ''' which btnSalva_Click writes into the SQL as IdRuolo.
    ''' </summary>
    Private Sub LeggiRuolo(ByVal Id As Integer)
        Dim Conn As New SqlConnection(GetConnectionString)
        Dim Cmd As New SqlCommand
        Dim dr As SqlDataReader
        Try
            Conn.Open()
            Cmd.CommandText = "Select * from [FSE_Ruoli] where IdRuolo=" & Id.ToString
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            dr = Cmd.ExecuteReader
            While dr.Read
                txtRuolo.Text = "(" & dr.Item("Valore") & ") " & dr.Item("RuoloFSE")
                txtRuolo.Tag = dr.Item("IdRuolo")
            End While
            dr.Close()
            Conn.Close()
            dr = Nothing
            Conn = Nothing
        Catch ex As Exception
            Media.Base.Framework.Messaggi.Errore("Errore In fase di lettura anagrafica Responsabile: " & vbCrLf & ex.Message, "Errore...")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record. AbblencaCampi sets lblId to "0", so the next save inserts. The mask
    ''' "001100000" leaves only Salva and Annulla enabled.
    ''' </summary>
    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        AbilitaDisabilitaCampi(False)
        AbblencaCampi()
        SystemaToolBar("001100000")
    End Sub

    ''' <summary>
    ''' Validates, then inserts when lblId is 0 and updates otherwise. Text fields go in as
    ''' parameters, while the facility, role and id values are concatenated into the SQL.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If Ctrl_Obb() = False Then Exit Sub

        Dim strsql As String = ""
        Dim Conn As New SqlConnection(GetConnectionString)
        Dim Cmd As New SqlCommand
        Try


            Conn.Open()


            If CLng(Val(lblId.Text)) = 0 Then
                strsql = "INSERT INTO [ResponsabiliInvioReferto]([IdStruttura],[Nominativo],[CodiceFiscale],[Pincode],[IdRuolo],[Obsoleto],[Certificato],[ChiavePrivata]) Values("
                strsql = strsql & "'" & Struttura.IdStruttura & "',"
                strsql = strsql & "@Nominativo,"
                strsql = strsql & "@CodiceFiscale,"
                strsql = strsql & "@Pincode,"
                ' txtRuolo.Tag holds the IdRuolo, set by LeggiRuolo or the role picker, or "0"
                ' after AbblencaCampi.
                strsql = strsql & txtRuolo.Tag.ToString
                strsql = strsql & ",0,"
                ' CertificatoMedico is the shown record's own certificate (Cerca_Record) or the one
                ' picked with the certificate buttons. When it is Nothing, both certificate columns
                ' are written as empty strings, on UPDATE as well as on INSERT.
                If CertificatoMedico IsNot Nothing Then
                    strsql = strsql & "@Certificato,"
                    strsql = strsql & "@ChiavePrivata)"
                    ' The PFX export is stored as Base64 text, with an empty password: Mono cannot read back a PFX
                    ' exported without one.
                    Cmd.Parameters.AddWithValue("@Certificato", Convert.ToBase64String(CertificatoMedico.Export(X509ContentType.Pfx, "")))
                    ' RSA ToXmlString(False) exports only the public parameters, so this column
                    ' receives the public key as XML; the private key travels only inside the PFX.
                    Cmd.Parameters.AddWithValue("@ChiavePrivata", CertificatoMedico.PrivateKey.ToXmlString(False))
                Else
                    strsql = strsql & "'','')"
                End If
            Else
                strsql = "Update [ResponsabiliInvioReferto]"
                strsql = strsql & " SET [Nominativo] =@Nominativo, "
                strsql = strsql & " [CodiceFiscale] =@CodiceFiscale, "
                strsql = strsql & " [Pincode] =@Pincode, "
                strsql = strsql & " [IdRuolo] =" & txtRuolo.Tag.ToString & ", "
                If Not IsNothing(CertificatoMedico) Then
                    strsql = strsql & " [Certificato]=@Certificato,"
                    strsql = strsql & " [ChiavePrivata]=@ChiavePrivata"
                    Cmd.Parameters.AddWithValue("@Certificato", Convert.ToBase64String(CertificatoMedico.Export(X509ContentType.Pfx, "")))
                    Cmd.Parameters.AddWithValue("@ChiavePrivata", CertificatoMedico.PrivateKey.ToXmlString(False))
                Else
                    strsql = strsql & " [Certificato]='',[ChiavePrivata]=''"
                End If


                ' Val turns the label text into the numeric key of the record being edited.
                strsql = strsql & " WHERE idResponsabile=" & Val(lblId.Text).ToString

            End If

            ' These three parameters are added on both paths because both the INSERT and the
            ' UPDATE text reference them.
            Cmd.Parameters.AddWithValue("@Nominativo", txtNominativo.Text)
            Cmd.Parameters.AddWithValue("@CodiceFiscale", txtCodFisc.Text)
            Cmd.Parameters.AddWithValue("@Pincode", txtPinCode.Text)
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Conn
            Cmd.CommandText = strsql
            Cmd.ExecuteNonQuery()
            ' SELECT @@IDENTITY runs on the same open connection right after the INSERT, so it
            ' returns the key just generated. Storing it in lblId makes later saves update this
            ' row instead of inserting it again.
            If CLng(Val(lblId.Text)) = 0 Then
                Cmd.CommandText = "SELECT @@IDENTITY"
                lblId.Text = Cmd.ExecuteScalar.ToString
            End If
            Conn.Close()
            Media.Base.Framework.Messaggi.Info("Dati Responsabile salvati con successo", "Messaggio...")

            ' After a successful save, the form returns to read-only browsing. On an exception it
            ' stays in edit mode with the error shown.
            AbilitaDisabilitaCampi(True)
            SystemaToolBar("110011111")
        Catch ex As Exception

            Media.Base.Framework.Messaggi.Errore("Errore in fase di salvataggio record:" & ex.Message, "Errore...")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to an empty new record. The "0" values in lblId and txtRuolo.Tag are what
    ''' btnSalva_Click and btnAnnulla_Click test to tell that nothing is loaded.
    ''' </summary>
    Private Sub AbblencaCampi()

        lblId.Text = "0"
        txtNominativo.Text = ""
        txtCodFisc.Text = ""
        txtPinCode.Text = ""

        txtRuolo.Text = ""
        txtRuolo.Tag = "0"

        txtCertificato.Text = ""
        CertificatoMedico = Nothing


    End Sub
    ''' <summary>
    ''' Each character of Posizione, in order, enables one button: Nuovo, Modifica, Salva, Annulla,
    ''' Elimina, Elenco, ScorriIndietro, ScorriAvanti. "1" converts to True and "0" to False. Only
    ''' the first eight characters are read, so "110011111" and "11001111" give the same result.
    ''' </summary>
    Private Sub SystemaToolBar(ByVal Posizione As String)
        btnNuovo.Enabled = CBool(Mid(Posizione, 1, 1))
        btnModifica.Enabled = CBool(Mid(Posizione, 2, 1))
        btnSalva.Enabled = CBool(Mid(Posizione, 3, 1))
        btnAnnulla.Enabled = CBool(Mid(Posizione, 4, 1))
        btnElimina.Enabled = CBool(Mid(Posizione, 5, 1))
        btnElenco.Enabled = CBool(Mid(Posizione, 6, 1))
        btnScorriIndietro.Enabled = CBool(Mid(Posizione, 7, 1))
        btnScorriAvanti.Enabled = CBool(Mid(Posizione, 8, 1))
    End Sub

    ''' <summary>
    ''' Edit mode for the displayed record keeps lblId unchanged, so the save becomes an UPDATE.
    ''' Only Salva and Annulla stay enabled.
    ''' </summary>
    Private Sub btnModifica_Click(sender As Object, e As EventArgs) Handles btnModifica.Click
        AbilitaDisabilitaCampi(False)
        SystemaToolBar("00110000")
    End Sub

    ''' <summary>
    ''' An empty Nominativo is taken as no record on screen. Deletion needs confirmation and happens
    ''' only when ctrl_INVII finds no Referti rows for this id.
    ''' </summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If txtNominativo.Text = "" Then Exit Sub

        If Media.Base.Framework.Messaggi.SiNo("Sei sicuro di voler eliminare il record visualizzato?", "Attenzione...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        If ctrl_INVII() = 0 Then
            Dim Conn As New SqlConnection(GetConnectionString)
            Dim Cmd As New SqlCommand
            Try
                Conn.Open()

                EseguiComandoSql(Conn, "Delete FROM [ResponsabiliInvioReferto] WHERE idResponsabile=" & Val(lblId.Text), Nothing)
                Conn.Close()

                AbblencaCampi()
                AbilitaDisabilitaCampi(True)
                ' InitData then shows the facility's first remaining record and sets the toolbar
                ' again if one exists. Otherwise the cleared form keeps this mask.
                SystemaToolBar("11001111")
                InitData()
            Catch ex As Exception
                Media.Base.Framework.Messaggi.Errore("Errore in eliminazione record:" & ex.Message, "Messaggio...")
            End Try
        Else
            Media.Base.Framework.Messaggi.Avviso("Referti inviati associati al Responsabile Invio. Impossibile eliminare l'anagrafica.", "Messaggio...")
        End If
    End Sub

    ''' <summary>
    ''' Counts the Referti rows that reference the displayed id. If the query throws, the count is
    ''' reported as 0, which lets the deletion go ahead.
    ''' </summary>
    Private Function ctrl_INVII() As Integer
        Dim Conn As New SqlConnection(GetConnectionString)
        Dim Cmd As New SqlCommand
        Dim result As Integer
        Try
            Conn.Open()
            Cmd.CommandText = "Select count(*) from Referti where IdResponsabile='" & Val(lblId.Text) & "'"
            Cmd.Connection = Conn
            result = Cmd.ExecuteScalar()
            Cmd.Dispose()
            Conn.Close()
        Catch ex As Exception
            result = 0
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Flag True means browsing: text fields become read-only and both buttons on the role and
    ''' certificate editors are disabled. False reverses all of this for editing.
    ''' </summary>
    Private Sub AbilitaDisabilitaCampi(ByVal Flag As Boolean)
        txtNominativo.Properties.ReadOnly = Flag
        txtCodFisc.Properties.ReadOnly = Flag
        txtPinCode.Properties.ReadOnly = Flag
        txtRuolo.Properties.Buttons(0).Enabled = Not Flag
        txtRuolo.Properties.Buttons(1).Enabled = Not Flag
        txtCertificato.Properties.Buttons(0).Enabled = Not Flag
        txtCertificato.Properties.Buttons(1).Enabled = Not Flag

    End Sub

    ''' <summary>
    ''' Throws away unsaved edits. A saved record is read back from the database; after Nuovo (id
    ''' "0"), Scorri_Tabella(0, "&gt;") loads the facility's lowest id instead.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        If lblId.Text <> 0 Then
            Cerca_Record(Val(lblId.Text), "")
        Else
            Scorri_Tabella(0, ">")
        End If

        AbilitaDisabilitaCampi(True)
        SystemaToolBar("11001111")
    End Sub

    ''' <summary>
    ''' Lists this facility's records, with the inner join keeping only rows whose IdStruttura
    ''' matches a Proprietari row. The Id column is added with width 0 and not shown.
    ''' </summary>
    Private Sub btnElenco_Click(sender As Object, e As EventArgs) Handles btnElenco.Click
        Dim strsql As String = ""
        strsql = "SELECT [idResponsabile],[Nominativo],[CodiceFiscale] FROM [ResponsabiliInvioReferto] inner join Proprietari on ResponsabiliInvioReferto.IdStruttura=Proprietari.IdProprietario"

        strsql = strsql & " Where ResponsabiliInvioReferto.IdStruttura=" & Struttura.IdStruttura


        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Cod.Fisc.", "CodiceFiscale", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Id", "idResponsabile", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstIAR"
        frmGriglia.cnnGriglia = GetConnectionString
        frmGriglia.queryGriglia = strsql
        frmGriglia.ShowDialog()

        ' A nonzero RigaGriglia(0) after the dialog closes is taken as the chosen record's id and
        ' loaded. Zero leaves the current record on screen.
        If RigaGriglia(0) <> 0 Then
            Cerca_Record(RigaGriglia(0), "")
        End If
    End Sub

    ''' <summary>
    ''' Reads one record by key. AbblencaCampi runs before LeggiResponsabiliInvioReferto, so values
    ''' from the previous record never carry over into NULL columns. Id 0 returns before any
    ''' connection is opened.
    ''' </summary>
    Private Sub Cerca_Record(ByVal Id As Long, ByVal Codice As String)

        Dim Conn As New SqlConnection(GetConnectionString)
        Dim Cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            If Id = 0 Then Exit Sub
            Dim strWhere As String = "IdResponsabile=" & Id.ToString
            Dim strsql As String = "Select * from ResponsabiliInvioReferto where " & strWhere.ToString
            Conn.Open()
            Cmd.Connection = Conn
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = strsql
            dr = Cmd.ExecuteReader
            While dr.Read
                AbblencaCampi()
                LeggiResponsabiliInvioReferto(dr)
            End While

            dr.Close()
            Conn.Close()
            dr = Nothing
            Conn = Nothing
        Catch ex As Exception
            Media.Base.Framework.Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        Finally

        End Try
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves to the nearest record of this facility in the direction given by Azione. With ids 3, 5
    ''' and 9 and id 5, "&gt;" with ascending order returns 9, and "&lt;" with "Desc" returns 3.
    ''' </summary>
    Private Sub Scorri_Tabella(ByVal id As Long, ByVal Azione As String)
        Dim strsql As String = ""
        Dim IdAnagrafica As Long
        Dim cnn As New SqlConnection(GetConnectionString)
        Dim cmm As New SqlCommand

        Try
            IdAnagrafica = 0

            cnn.Open()
            strsql = "Select Top 1 IdResponsabile from ResponsabiliInvioReferto Where IdStruttura=" & Struttura.IdStruttura & " And IdResponsabile" & Azione & id.ToString
            strsql &= " Order by IdResponsabile"
            If Azione = "<" Then
                strsql &= " Desc"
            End If
            cmm.CommandText = strsql
            cmm.CommandType = CommandType.Text
            cmm.Connection = cnn
            ' Past either end ExecuteScalar returns Nothing, which converts to 0. The check below
            ' then skips loading and the current record stays on screen; exceptions are ignored
            ' silently.
            IdAnagrafica = cmm.ExecuteScalar

            cnn.Close()

            If IdAnagrafica > 0 Then
                Cerca_Record(IdAnagrafica, "")
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnScorriAvanti_Click(sender As Object, e As EventArgs) Handles btnScorriAvanti.Click
        Scorri_Tabella(Val(lblId.Text), ">")
    End Sub

    Private Sub btnScorriIndietro_Click(sender As Object, e As EventArgs) Handles btnScorriIndietro.Click
        Scorri_Tabella(Val(lblId.Text), "<")
    End Sub

    ''' <summary>
    ''' Unless the MDI parent is closing, this decrements m_ChildFormNumber and sets Struttura to
    ''' Nothing once the counter reaches 0.
    ''' </summary>
    Private Sub XfrmResponsabiliInvioReferto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber = m_ChildFormNumber - 1
            If m_ChildFormNumber = 0 Then Struttura = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Puts the form in the top-left corner, titles it with the facility name and loads the first
    ''' record. Exceptions from InitData are ignored here.
    ''' </summary>
    Private Sub XfrmResponsabiliInvioReferto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If TestConnessione() = False Then
            Me.Close()
        End If
        Me.Text = "Anagrafica Responsabile Invio Referti: " & Struttura.NomeStruttura
        Try
            InitData()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Button 0 picks a role from FSE_Ruoli in a grid and button 1 clears it. The Tag set here is
    ''' the IdRuolo that the save writes.
    ''' </summary>
    Private Sub txtRuolo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtRuolo.ButtonClick
        Select Case e.Button.Index

            Case 0 ' Pulsante Carica Lista
                Dim strsql As String = ""

                'Inserimento query lista da visualizzare
                strsql = "Select [IdRuolo],[Valore],[Descrizione],[RuoloFSE],[Iterazioni]  From [FSE_Ruoli]"

                AddColumnsGridRicerca(0, "IdRuolo", "IdRuolo", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                AddColumnsGridRicerca(1, "Valore", "Valore", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(2, "RuoloFSE", "RuoloFSE", 180, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(3, "Iterazioni", "Iterazioni", 250, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstRuoli"
                frmGriglia.cnnGriglia = GetConnectionString
                frmGriglia.queryGriglia = strsql
                frmGriglia.ShowDialog()

                ' Val gives 0 when the grid returns no id, and Nothing compares as 0 for a Double,
                ' so the role changes only when a nonzero id comes back.
                If Val(RigaGriglia(0)) <> Nothing Then
                    txtRuolo.Text = "(" & RigaGriglia(1) & ") " & RigaGriglia(3)
                    txtRuolo.Tag = RigaGriglia(0)
                End If

            Case 1 ' Pulsante Scarica lista
                txtRuolo.Text = ""
                txtRuolo.Tag = ""

        End Select
    End Sub

    Private Sub txtCertificato_EditValueChanged(sender As Object, e As EventArgs) Handles txtCertificato.EditValueChanged

    End Sub

    ''' <summary>
    ''' Button 0 sets CertificatoMedico from the user's store and button 1 sets it to Nothing.
    ''' Either change reaches the database only on the next save, which writes empty columns when no
    ''' certificate is held.
    ''' </summary>
    Private Sub txtCertificato_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCertificato.ButtonClick
        Select Case e.Button.Index

            Case 0 ' Pulsante Seleziona certificato
                CertificatoMedico = GetCertificate()
                If CertificatoMedico IsNot Nothing Then
                    txtCertificato.Text = "Presente"
                Else
                    Media.Base.Framework.Messaggi.Avviso("Attenzione!Nessun certificato trovato." & vbCrLf, "Errore...")
                    txtCertificato.Text = "Non presente"
                End If

            Case 1 ' Pulsante Rimuovi certificato
                CertificatoMedico = Nothing
                txtCertificato.Text = "Non presente"
        End Select
    End Sub


    ''' <summary>
    ''' Opens the current user's personal store and shows the system selection dialog for a single
    ''' certificate. The chosen certificate is returned only if it has a private key; a cancelled
    ''' dialog or a certificate without a key gives Nothing.
    ''' </summary>
    Private Shared Function GetCertificate() As X509Certificate2
        Dim store As New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)

        Dim fCollection = X509Certificate2UI.SelectFromCollection(store.Certificates, Nothing, Nothing, X509SelectionFlag.SingleSelection)
        store.Close()

        For Each x509 As X509Certificate2 In fCollection
            If x509.HasPrivateKey Then
                Return x509
            End If
        Next
        Return Nothing
    End Function
End Class
