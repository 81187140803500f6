' Loads one clinical record into the form and handles the tooth-chart pictures and the new-record
' command. InitData queries at most one record and passes the open reader to LeggiCartella.
' LeggiCartella fills the fields and copies that record's services and payments into two working
' tables named by _nomeTabellaPrestazioniTmp and _nomeTabellaIncassiTmp. It then refreshes the
' tooth pictures, both grids and the explorer. The tooth code walks the 32 tooth numbers 11–18,
' 21–28, 31–38 and 41–48 and finds each text box and picture in grpStatoDentale by name, so those
' control names must match.
Imports DevExpress.XtraEditors
Imports Media.Base.Framework

Partial Public Class XfrmCartellaCli
        Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects drtmp to be positioned on a row of CartellaClinica_Anagrafica. Each column is paired
    ''' with a fallback value: 0 for the two decimals and String.Empty for the text fields.
    ''' </summary>
    Private Sub LeggiCartella(drtmp As SqlClient.SqlDataReader)
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        ' Runs before any field is filled, with the row's CFPaziente value.
        Cerca_Paziente(0, drtmp.Item("CFPaziente"))

        lblId.Text = drtmp.Item("idProg").ToString
        txtPeso.EditValue = ValoreCampo(Of Decimal).Value(drtmp.Item("Peso"), 0)
        txtAltezza.EditValue = ValoreCampo(Of Decimal).Value(drtmp.Item("Altezza"), 0)
        txtGruppoSangue.Text = ValoreCampo(Of String).Value(drtmp.Item("GruppoSanguigno"), String.Empty)
        txtPressioneArteriosa.Text = ValoreCampo(Of String).Value(drtmp.Item("PressioneArteriosa"), String.Empty)
        txtFrequenzaCardiaca.Text = ValoreCampo(Of String).Value(drtmp.Item("FrequenzaCardiaca"), String.Empty)
        txtDisfunzioni.Text = ValoreCampo(Of String).Value(drtmp.Item("Disfunzioni"), String.Empty)
        txtProtesi.Text = ValoreCampo(Of String).Value(drtmp.Item("Protesi"), String.Empty)
        txtHandicap.Text = ValoreCampo(Of String).Value(drtmp.Item("Handicap"), String.Empty)
        txtInterventi.Text = ValoreCampo(Of String).Value(drtmp.Item("Interventi"), String.Empty)
        txtVaccinazioni.Text = ValoreCampo(Of String).Value(drtmp.Item("Vaccinazioni"), String.Empty)
        txtMalattie.Text = ValoreCampo(Of String).Value(drtmp.Item("Infettive"), String.Empty)
        txtPatologie.Text = ValoreCampo(Of String).Value(drtmp.Item("Patologie"), String.Empty)
        txtTerapia1.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia1"), String.Empty)
        txtFarmaci.Text = ValoreCampo(Of String).Value(drtmp.Item("Farmaci"), String.Empty)
        txtAllergie.Text = ValoreCampo(Of String).Value(drtmp.Item("Allergie"), String.Empty)
        txtRaccomandazioni.Text = ValoreCampo(Of String).Value(drtmp.Item("Raccomandazioni"), String.Empty)
        txtTerapia2.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia2"), String.Empty)
        txtTerapia3.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia3"), String.Empty)
        txtTerapia4.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia4"), String.Empty)
        txtTerapia5.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia5"), String.Empty)
        txtTerapia6.Text = ValoreCampo(Of String).Value(drtmp.Item("Terapia6"), String.Empty)
        txtDiagnosi.Text = ValoreCampo(Of String).Value(drtmp.Item("Diagnosi"), String.Empty)
        txtAnamnesiFamiliare.Text = ValoreCampo(Of String).Value(drtmp.Item("AnamnesiFamiliare"), String.Empty)

        ' The 32 Dente columns map one-to-one onto the txtDente text boxes, and AbilitaImgDenti
        ' later reads those boxes by the same numbers.
        txtASL.Text = ValoreCampo(Of String).Value(drtmp.Item("ASL"), String.Empty)
        txtDente11.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente11"), String.Empty)
        txtDente12.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente12"), String.Empty)
        txtDente13.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente13"), String.Empty)
        txtDente14.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente14"), String.Empty)
        txtDente15.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente15"), String.Empty)
        txtDente16.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente16"), String.Empty)
        txtDente17.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente17"), String.Empty)
        txtDente18.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente18"), String.Empty)

        txtDente21.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente21"), String.Empty)
        txtDente22.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente22"), String.Empty)
        txtDente23.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente23"), String.Empty)
        txtDente24.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente24"), String.Empty)
        txtDente25.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente25"), String.Empty)
        txtDente26.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente26"), String.Empty)
        txtDente27.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente27"), String.Empty)
        txtDente28.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente28"), String.Empty)

        txtDente31.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente31"), String.Empty)
        txtDente32.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente32"), String.Empty)
        txtDente33.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente33"), String.Empty)
        txtDente34.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente34"), String.Empty)
        txtDente35.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente35"), String.Empty)
        txtDente36.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente36"), String.Empty)
        txtDente37.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente37"), String.Empty)
        txtDente38.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente38"), String.Empty)

        txtDente41.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente41"), String.Empty)
        txtDente42.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente42"), String.Empty)
        txtDente43.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente43"), String.Empty)
        txtDente44.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente44"), String.Empty)
        txtDente45.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente45"), String.Empty)
        txtDente46.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente46"), String.Empty)
        txtDente47.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente47"), String.Empty)
        txtDente48.Text = ValoreCampo(Of String).Value(drtmp.Item("Dente48"), String.Empty)

        txtPercorso.Text = ValoreCampo(Of String).Value(drtmp.Item("PercorsoImmagini"), String.Empty)
        ' An empty stored path is replaced by a default built from PercorsoDocCartella and the
        ' current txtCF text. For example, base folder D and code C give "D\C".
        If (txtPercorso.Text.Length = 0) Then
            txtPercorso.Text = PercorsoDocCartella & "\" & txtCF.Text
        End If

        Try
            cn.Open()
            Dim sql As String
            ' Each working table is emptied before it is filled, so it holds only the rows whose
            ' IdTesta equals this record's idProg. The delete and the insert-select go to the
            ' server as one batch.
            sql = "Delete From [" & _nomeTabellaPrestazioniTmp & "];"
            sql = sql & "Insert INTO [" & _nomeTabellaPrestazioniTmp & "]([IdTesta],[TipoPrestazione],[Nre],[AnnoDocumento],[TipoDocumento],[codPrestazione],[descPrestazione],[prezzoprestazione],[qtaErogata],[dataErog],[IdMedicoRichiedente],[IdMedicoEsecutore],[Pagata])"
            ' isnull turns a missing Pagata into 0 in the working copy.
            sql = sql & "Select [IdTesta],[TipoPrestazione],[Nre],[AnnoDocumento],[TipoDocumento],[codPrestazione],[descPrestazione],[prezzoprestazione],[qtaErogata],[dataErog],[IdMedicoRichiedente],[IdMedicoEsecutore],isnull(Pagata,0)"
            sql = sql & " From CartellaClinica_Prestazioni"
            sql = sql & " Where IdTesta=" & drtmp.Item("idProg").ToString
            EseguiComandoSql(cn, sql, Nothing)

            sql = "Delete From [" & _nomeTabellaIncassiTmp & "];"
            sql = sql & "Insert INTO [" & _nomeTabellaIncassiTmp & "]([IdTesta],[TipoDocumento],[dataPagamento],[NotaPagamento],[importo],[TipoPagamento],[NumRifPreventivo],[AnnoRifPreventivo],[IdMedicoEsecutore])"
            sql = sql & "SELECT [IdTesta],TipoDocumento,[dataPagamento],[NotaPagamento],[importo],[TipoPagamento],[NumRifPreventivo],[AnnoRifPreventivo],[IdMedicoEsecutore]  From [CartellaClinica_Pagamenti]"
            sql = sql & " Where IdTesta=" & drtmp.Item("idProg").ToString
            EseguiComandoSql(cn, sql, Nothing)

        Catch ex As Exception
            ' A failed copy is reported but does not stop the method. The grids below are still
            ' reloaded from whatever the working tables then hold.
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            cn.Close()
        End Try

        ' These steps run only after cn is closed in Finally. The grids therefore see the freshly
        ' copied rows.
        AbilitaImgDenti()
        CaricaGrigliaPrestazioni()
        CaricaGrigliaIncassi()
        ImpostaExplorer()

    End Sub
    ''' <summary>
    ''' Hides every tooth picture and hooks each tooth text box's LostFocus. Each call adds another
    ''' handler, so calling it again makes AbilitaImgDenti run once per registration on every
    ''' LostFocus.
    ''' </summary>
    Private Sub CreaAzionePerTestoDenti()
        Dim i As Integer
        Dim txt As TextEdit
        Dim pic As PictureEdit

        i = 11
        Do
            ' If no control has the built name, Controls returns Nothing and the next line that
            ' uses it throws.
            txt = grpStatoDentale.Controls("txtDente" & i.ToString)
            pic = grpStatoDentale.Controls("pic" & i.ToString)
            pic.Visible = False
            AddHandler txt.LostFocus, AddressOf onLostFocus_Testo
            ' Skips the unused numbers 19–20, 29–30 and 39–40. For example, at 18 the index
            ' becomes 20, then 21 after the increment. After 48 it becomes 49 and the loop ends.
            If (i = 18 Or i = 28 Or i = 38) Then
                i = i + 2
            End If
            i = i + 1
        Loop Until i > 48

    End Sub
    ''' <summary>
    ''' Shows a tooth's picture only when its text box holds non-blank text after trimming. A box
    ''' containing only spaces counts as empty.
    ''' </summary>
    Private Sub AbilitaImgDenti()
        Dim i As Integer
        Dim pic As PictureEdit
        Dim txt As TextEdit

        i = 11
        Do
            pic = grpStatoDentale.Controls("Pic" & i.ToString)
            txt = grpStatoDentale.Controls("txtDente" & i.ToString)
            If (txt.Text.Trim.Length > 0) Then
                pic.Visible = True
            Else
                pic.Visible = False
            End If
            ' Uses the same jump as CreaAzionePerTestoDenti, so both methods visit the same 32
            ' teeth.
            If (i = 18 Or i = 28 Or i = 38) Then
                i = i + 2
            End If


            i = i + 1
        Loop Until i > 48
    End Sub
    ''' <summary>
    ''' Re-evaluates all 32 teeth, not just the sender, whenever any tooth box loses focus.
    ''' </summary>
    Private Sub onLostFocus_Testo(sender As Object, e As EventArgs)
        AbilitaImgDenti()
    End Sub
    ''' <summary>
    ''' Shows the first record by IdProg, for the patient in CFPaziente if one is set, otherwise for
    ''' the whole table.
    ''' </summary>
    Private Sub InitData()
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cm As New SqlClient.SqlCommand
        Dim drtmp As SqlClient.SqlDataReader = Nothing

        Dim sql As String


        Try
            cn.Open()


            sql = "Select TOP 1 * from [CartellaClinica_Anagrafica] "
            ' The code is bound as the @CFPaziente parameter rather than concatenated. With an
            ' empty CFPaziente, no filter and no parameter are added.
            If CFPaziente <> "" Then
                sql = sql & " Where CFPaziente=@CFPaziente"
                cm.Parameters.AddWithValue("@CFPaziente", CFPaziente)
            End If
            sql = sql & " ORDER BY IdProg"

            cm.CommandText = sql


            cm.CommandType = CommandType.Text
            cm.Connection = cn


            ' The reader keeps cn busy, so LeggiCartella opens bridator own connection for the copy
            ' commands instead of reusing this one.
            drtmp = cm.ExecuteReader
            ' TOP 1 means the loop body runs at most once. When no row matches, nothing is loaded
            ' and the toolbar is left as it was.
            Do While drtmp.Read
                SystemaToolBar("110011111")

                LeggiCartella(drtmp)
                ' LeggiCartella has already reloaded both grids by this point, so they are loaded
                ' a second time here.
                CaricaGrigliaPrestazioni()
                CaricaGrigliaIncassi()

            Loop


            drtmp.Close()
            cn.Close()
            ' Setting both to Nothing after closing them makes the Finally block skip them on the
            ' normal path. If an exception occurs first, Finally closes whatever is still open.
            drtmp = Nothing
            cn = Nothing

        Catch ex As Exception

            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If drtmp IsNot Nothing Then drtmp.Close()
            If cn IsNot Nothing Then cn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Prepares the form for entering a new record. Operazione is set to 1 before the fields are
    ''' disabled and cleared.
    ''' </summary>
    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        Operazione = 1


        AbilitaDisabilitaCampi(False)
        AbblencaCampi()
        SystemaToolBar("001100000")

        ' The patient field can't be typed into, while its first button is enabled.
        txtPaziente.Properties.Buttons(0).Enabled = True
        txtPaziente.Properties.ReadOnly = True

        ' Resets the caption to the plain title before focus moves to the first measurement field.
        Me.Text = "Cartella clinica"
        txtPeso.Focus()

    End Sub

End Class
