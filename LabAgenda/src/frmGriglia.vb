' Loads rows from SQL Server into a DevExpress grid and lets the user pick one. The picked row's
' cell values go as strings into the shared RigaGriglia collection, and then the form closes. The
' query, connection string, title and layout name must be set through the properties before the
' form loads, because Load calls InitData at once. Grid layouts are kept as XML files: a "0_" file
' under PercorsoLayout is used before the copy in the Default subfolder, and menu items load, save
' or restore them. Preview and PDF export both go through PrintableComponentLink1.
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPrinting

Public Class frmGriglia

    Private cnnData As String
    Private queryData As String
    Private nomefile As String
    Private Titolo As String

    ''' <summary>
    ''' fileChanged is raised only by nomefileVisualizzazione; the other three property setters
    ''' raise queryChanged.
    ''' </summary>
    Public Event fileChanged As EventHandler
    Public Event queryChanged As EventHandler
    ''' <summary>
    ''' Set once in Load to the layout file actually used: the "0_" file if it exists, otherwise the
    ''' Default one.
    ''' </summary>
    Private FileNameLayout As String
    Private Sub frmGriglia_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The wait cursor is application-wide, so it stays on for every form until it is reset
        ' here.
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub frmGriglia_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If no row was chosen and Esci was not used, "0" is added, so the collection holds at
        ' least one item after this handler runs.
        If RigaGriglia.Count = 0 Then RigaGriglia.Add("0")
    End Sub

    Private Sub frmGriglia_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Clearing first means RigaGriglia holds only what this session of the form adds.
        RigaGriglia.Clear()

        ' InitData reads queryData and cnnData, so both must already be set. If it fails, the
        ' message is shown and the grid stays without data.
        Call InitData()

        If Titolo = "" Then
            Me.Text = "Elenco (visualizzazione personalizzata: 0_" & nomefile & ")"
        Else
            Me.Text = Titolo
        End If

        ' No separator is added here: with nomefile "clienti" the path is PercorsoLayout &
        ' "0_clienti.xml".
        FileNameLayout = PercorsoLayout & "0_" & nomefile & ".xml"

        ' Falls back to the Default folder. A custom title still takes precedence over the
        ' standard caption.
        If System.IO.File.Exists(FileNameLayout) = False Then
            FileNameLayout = PercorsoLayout & "\Default\" & nomefile & ".xml"
            If Titolo = "" Then
                Me.Text = "Elenco (visualizzazione standard)"
            Else
                Me.Text = Titolo
            End If
        End If
        ' If neither file exists, the grid keeps the layout it already has.
        If System.IO.File.Exists(FileNameLayout) = True Then
            Me.grdVista.RestoreLayoutFromXml(FileNameLayout)
        End If
        ' Set after the restore, so a saved layout cannot turn the footer off.
        grdVista.OptionsView.ShowFooter = True

    End Sub

    Private Sub InitData()
        Try
            Dim dsGriglia As New DataSet
            ' Fill opens and closes the connection itself and puts the rows in a table named
            ' "griglia".
            Dim adpGriglia As New SqlDataAdapter(queryData, cnnGriglia)
            adpGriglia.Fill(dsGriglia, "griglia")
            gridVista.DataSource = dsGriglia.Tables("griglia")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the row's values by position, one per grid column, as text. A Nothing row adds
    ''' nothing, and its callers then leave the form open.
    ''' </summary>
    Private Sub ShowDataRow(ByVal dr As DataRow, ByVal fs As String, c As System.Drawing.Color)

        If IsNothing(dr) Then
            Exit Sub
        End If

        For i As Integer = 0 To grdVista.Columns.Count - 1
            RigaGriglia.Add(dr(i).ToString)
        Next

    End Sub

    ''' <summary>
    ''' The setter only stores the text and raises the event. The new query is used only when
    ''' InitData runs on Load.
    ''' </summary>
    Property queryGriglia() As String
        Get
            Return queryData
        End Get
        Set(ByVal Value As String)
            queryData = Value
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property

    Property cnnGriglia() As String
        Get
            Return cnnData

        End Get
        Set(ByVal Value As String)
            cnnData = Value
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property
    Property TitoloGriglia() As String
        Get
            Return Titolo

        End Get
        Set(ByVal Value As String)
            Titolo = Value
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property
    ''' <summary>
    ''' nomefile builds every layout file name and the PDF export name.
    ''' </summary>
    Property nomefileVisualizzazione() As String
        Get
            Return nomefile
        End Get
        Set(ByVal Value As String)
            nomefile = Value
            RaiseEvent fileChanged(Me, New EventArgs)
        End Set
    End Property
    Private Sub gridVista_DoubleClick(sender As Object, e As EventArgs) Handles gridVista.DoubleClick

        ' A result greater than 0 selects that row. A result of 0 or less falls through to the
        ' focused row, and a negative handle adds nothing and keeps the form open.
        Dim nIndex As String = RilevaIndiceToGrid(grdVista.GetSelectedRows)
        If nIndex > 0 Then
            ShowDataRow(grdVista.GetDataRow(nIndex), "", Color.White)
            Me.Close()
        Else
            If grdVista.FocusedRowHandle >= 0 Then
                ShowDataRow(grdVista.GetDataRow(grdVista.FocusedRowHandle), "Focused Row: ", Color.Yellow)
                Me.Close()
            Else
                ShowDataRow(Nothing, "Riga non selezionata", Color.DeepSkyBlue)
            End If
        End If

    End Sub

    Private Sub mnuSeleziona_Click(sender As System.Object, e As System.EventArgs) Handles mnuSeleziona.Click

        ' With no selected rows the menu does nothing, whereas a double click can still use the
        ' focused row.
        If grdVista.GetSelectedRows.Length = 0 Then
            Exit Sub
        End If

        Dim nIndex As String = RilevaIndiceToGrid(grdVista.GetSelectedRows)
        If nIndex > 0 Then
            ShowDataRow(grdVista.GetDataRow(nIndex), "", Color.White)
            Me.Close()
        Else
            If grdVista.FocusedRowHandle >= 0 Then
                ShowDataRow(grdVista.GetDataRow(grdVista.FocusedRowHandle), "Focused Row: ", Color.Yellow)
                Me.Close()
            Else
                ShowDataRow(Nothing, "Riga non selezionata", Color.DeepSkyBlue)
            End If
        End If
    End Sub

    Private Sub mnuEsci_Click(sender As System.Object, e As System.EventArgs) Handles mnuEsci.Click
        ' The "0" marks a cancel. Because of it, FormClosing finds the collection non-empty and
        ' adds nothing more.
        RigaGriglia.Add("0")
        Me.Close()
    End Sub

    Private Sub anteprima_Click(sender As System.Object, e As System.EventArgs) Handles anteprima.Click
        Dim pnfHF As PageHeaderFooter
        ' The three strings fill the header's left, centre and right parts. The bracketed tokens
        ' are replaced by the printing system with page numbers and the print date.
        pnfHF = TryCast(PrintableComponentLink1.PageHeaderFooter, PageHeaderFooter)
        Dim lt1 As String = "Pagina: [Page # of Pages #]"
        Dim lt2 As String = Titolo
        Dim lt3 As String = "Data Stampa: [Date Printed]"
        pnfHF.Header.Content.Clear()
        pnfHF.Header.Content.AddRange(New String() {lt1, lt2, lt3})
        pnfHF.Header.LineAlignment = DevExpress.XtraPrinting.BrickAlignment.Far
        ' The document is rebuilt each time, so the preview reflects the current grid state and
        ' title.
        PrintableComponentLink1.CreateDocument()
        PrintableComponentLink1.ShowPreview()

    End Sub

    Private Sub mnucaricaVisualizzazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucaricaVisualizzazione.Click

        Dim myFile As Stream = Nothing
        Dim dlg As New OpenFileDialog()

        dlg.InitialDirectory = PercorsoLayout
        dlg.Filter = "File Visualizzazione (*.xml)|*.xml"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True

        If dlg.ShowDialog() = DialogResult.OK Then
            Try
                ' The stream is opened only to confirm the file can be read. It is closed before
                ' the restore, which reads the file again by its name.
                myFile = dlg.OpenFile()
                If (myFile IsNot Nothing) Then
                    myFile.Close()
                    If System.IO.File.Exists(dlg.FileName) = True Then
                        Me.grdVista.RestoreLayoutFromXml(dlg.FileName)
                    End If

                End If
            Catch Ex As Exception
                MessageBox.Show("Impossibile leggere il file dal disco. Errore Originale : " & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myFile IsNot Nothing) Then
                    ' This runs when an exception occurred after opening. Closing a stream that is
                    ' already closed does no harm.
                    myFile.Close()
                End If
            End Try
        End If

    End Sub
    Private Sub mnuSalvaVisualizzazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalvaVisualizzazione.Click

        Try

            ' This writes the same "0_" file that Load prefers, so the saved layout is used the
            ' next time the form opens.
            Me.grdVista.SaveLayoutToXml(PercorsoLayout & "0_" & nomefile & ".xml")
            MsgBox("Salvataggio visualizzazione eseguito con successo.", MsgBoxStyle.Information, "Messaggio...")

        Catch ex As Exception
            MsgBox("Errore in fase di memorizzazione visualizzazione " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Attenzione...")
        End Try

    End Sub

    Private Sub mnuSalvaVisualizzazioneCome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalvaVisualizzazioneCome.Click
        Dim dlg As New SaveFileDialog

        dlg.InitialDirectory = PercorsoLayout
        dlg.Filter = "File Visualizzazione (*.xml)|*.xml"
        dlg.FilterIndex = 1
        dlg.RestoreDirectory = True
        ' The suggested name matches that "0_" file, so accepting it makes the layout load
        ' automatically next time.
        dlg.FileName = "0_" & Me.nomefile & ".xml"
        If (dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Try
                Me.grdVista.SaveLayoutToXml(dlg.FileName)
                MsgBox("Salvataggio visualizzazione eseguito con successo.", MsgBoxStyle.Information, "Messaggio...")
            Catch ex As Exception
                MsgBox("Errore in fase di memorizzazione visualizzazione " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Attenzione...")
            End Try

        End If
    End Sub

    Private Sub Esporta_Click(sender As Object, e As EventArgs) Handles Esporta.Click
        ' The document must be created before export, or there is nothing to write.
        PrintableComponentLink1.CreateDocument()
        PrintableComponentLink1.PrintingSystem.ExportToPdf(PercorsoExport & "\" & "0" & Me.nomefile & ".pdf")
    End Sub

    Private Sub mnuRispristinaVisualizzazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRispristinaVisualizzazione.Click

        ' Nothing happens when the Default file is missing. Otherwise the Default layout is
        ' applied and the "0_" file is deleted, so later loads fall back to Default too.
        If System.IO.File.Exists(PercorsoLayout & "\Default\" & nomefile & ".xml") = True Then
            If MsgBox("Confermi il ripristino alla visualizzazione standard?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Messaggio...") = MsgBoxResult.No Then
                Exit Sub
            Else
                Me.grdVista.RestoreLayoutFromXml(PercorsoLayout & "\Default\" & nomefile & ".xml")
                If System.IO.File.Exists(PercorsoLayout & "0_" & nomefile & ".xml") Then
                    System.IO.File.Delete(PercorsoLayout & "0_" & nomefile & ".xml")
                End If
            End If
        End If

    End Sub
End Class
