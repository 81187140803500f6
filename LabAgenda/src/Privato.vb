Imports System.IO

''' <summary>
''' Variabili e funzioni comuni dell'agenda: connessione al database di GesLab, filtri correnti,
''' parametri di visualizzazione (file parametri accanto al programma) e griglia di ricerca.
''' </summary>
Module Privato

  ' connessione: il server si legge da GesLab.Ini accanto al programma, come in GesLab
  Public PasswordDB As String = "<db-password>"
  ''' <summary>
  ''' Nomedb and Userdb go into GetConnectionString, and Userdb is overwritten by Leggi_File_Ini
  ''' when GesLab.Ini has a USER= line.
  ''' </summary>
  Public Nomedb As String = "dbGesLab"
  Public Userdb As String = "sa"
  ''' <summary>
  ''' Serverdb has no default and keeps Nothing until Leggi_File_Ini finds a SERVER= line; until
  ''' then the string concatenation in GetConnectionString yields "Data Source=;".
  ''' </summary>
  Public Serverdb As String

  ''' <summary>
  ''' Both paths end with a backslash, so callers append a bare file name, as frmAgenda does with
  ''' PercorsoLayout &amp; "0_Agenda.xml".
  ''' </summary>
  Public PercorsoExport As String = Application.StartupPath & "\Export\"
  Public PercorsoLayout As String = Application.StartupPath & "\Layout\"
  Public RigaGriglia As New Collections.ArrayList

  ' filtri correnti dell'agenda
  Public IdStruttura As Integer
  ''' <summary>
  ''' IdMedico = 0 means no single doctor is chosen; FiltroMediciSelezionati is either empty or a
  ''' comma-separated id list such as "3,7", inserted as is into the filters built by
  ''' frmAgenda.ApplicaFiltri.
  ''' </summary>
  Public IdMedico As Integer
  Public FiltroMediciSelezionati As String = ""

  ' parametri dell'agenda (scritti da XfrmParametri)
  Public NomeFileParametri As String = "ParametriAgenda.Ini"
  ''' <summary>
  ''' These defaults stay in force when the parameter file is missing or lacks a key; start and end
  ''' are hours of the day, the duration is in minutes.
  ''' </summary>
  Public OraInizioGiornata As Integer = 8
  Public OraFineGiornata As Integer = 19
  Public OraDurataAppuntamento As Integer = 15
  Public VisualDayWork As Boolean
  ''' <summary>
  ''' VisualAgenda is filled from the key VISUALWEEKWORK; frmAgenda maps 1 to week, 2 to work week,
  ''' 3 to month and anything else to day.
  ''' </summary>
  Public VisualAgenda As Integer
  Public VisualizzaMinutiTempo As Boolean
  Public VisualMediciXPagina As Integer = 2
  Public VisualStartTimeApp As Boolean = True
  Public VisualEndTimeApp As Boolean = True
  Public InputEndTime As Boolean = True

  ''' <summary>
  ''' Call Leggi_File_Ini first, otherwise the server part of the string is empty.
  ''' </summary>
  Function GetConnectionString() As String
    Return "Data Source=" & Serverdb & ";Initial Catalog=" & Nomedb & ";User ID=" & Userdb & ";Password=" & PasswordDB
  End Function

  ''' <summary>
  ''' Returns False only when the file is missing; an existing file gives True even if it has no
  ''' SERVER= or USER= line.
  ''' </summary>
  Function Leggi_File_Ini() As Boolean
    If Not File.Exists(Application.StartupPath & "\GesLab.Ini") Then Return False
    Dim testo As String
    Using sr As New StreamReader(Application.StartupPath & "\GesLab.Ini")
      Do
        testo = sr.ReadLine
        ' Keys are matched case-insensitively anywhere in the line, but the value is cut at a
        ' fixed position that assumes the key opens the line: "Server=SRV01" gives "SRV01", and a
        ' later matching line overrides an earlier one.
        If InStr(UCase(testo), "SERVER=") Then Serverdb = Mid(testo, 8)
        If InStr(UCase(testo), "USER=") Then Userdb = Mid(testo, 6)
      Loop While Not testo Is Nothing
    End Using
    Return True
  End Function

  ''' <summary>
  ''' Legge il file parametri (chiave=valore, una per riga); le chiavi assenti tengono il valore attuale.
  ''' </summary>
  Public Sub Leggi_File_Parametri()
    Dim nomeFile As String = Application.StartupPath & "\" & NomeFileParametri
    If Not File.Exists(nomeFile) Then Exit Sub
    For Each riga As String In File.ReadAllLines(nomeFile)
      ' The line is split at the first '=', so a value may itself contain '='; lines without '='
      ' and unknown keys are skipped.
      Dim pos As Integer = riga.IndexOf("="c)
      If pos < 0 Then Continue For
      Dim valore As String = riga.Substring(pos + 1).Trim
      Select Case riga.Substring(0, pos).Trim.ToUpper
        ' Val reads the leading number and gives 0 for text; CInt then rounds half to even, so
        ' "8.5" becomes 8 and "abc" becomes 0.
        Case "ORAINIZIOGIORNATA" : OraInizioGiornata = CInt(Val(valore))
        Case "ORAFINEGIORNATA" : OraFineGiornata = CInt(Val(valore))
        ' A flag is True only for exactly "1"; a present key with "true" or "01" sets False,
        ' unlike an absent key, which keeps the default.
        Case "VISUALDAYWORK" : VisualDayWork = (valore = "1")
        Case "VISUALWEEKWORK" : VisualAgenda = CInt(Val(valore))
        Case "VISUALMINUTITEMPO" : VisualizzaMinutiTempo = (valore = "1")
        Case "VISUALMEDICIPERPAGINA" : VisualMediciXPagina = CInt(Val(valore))
        Case "VISUALSTARTTIMEAPP" : VisualStartTimeApp = (valore = "1")
        Case "VISUALENDTIMEAPP" : VisualEndTimeApp = (valore = "1")
        Case "INPUTENDTIME" : InputEndTime = (valore = "1")
        Case "DURATAAPPUNTAMENTO" : OraDurataAppuntamento = CInt(Val(valore))
      End Select
    Next
  End Sub

  ''' <summary>
  ''' Passing index 0 clears the grid first, so callers start each column set at 0; the passed index
  ''' is then replaced, so the new column is always the last one.
  ''' </summary>
  Public Sub AddColumnsGridRicerca(ByVal nIndiceColonna As Integer, ByVal strNomeColonna As String, strFieldColonna As String, ByVal nLarghezzaColonna As Integer, ByVal nTipoFormattazione As DevExpress.Utils.FormatType, ByVal strFormattazione As String, ByVal nTipoOrdinamento As DevExpress.XtraGrid.ColumnSortMode, ByVal bColonnaVisibile As Boolean, bColonnaSomma As Boolean, nDecimali As Integer)
    If nIndiceColonna = 0 Then frmGriglia.grdVista.Columns.Clear()
    frmGriglia.grdVista.Columns.AddVisible(strFieldColonna, strNomeColonna)
    nIndiceColonna = frmGriglia.grdVista.Columns.Count - 1
    frmGriglia.grdVista.Columns(nIndiceColonna).Width = nLarghezzaColonna
    frmGriglia.grdVista.Columns(nIndiceColonna).Visible = bColonnaVisibile
    frmGriglia.grdVista.Columns(nIndiceColonna).SortMode = nTipoOrdinamento
    frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatType = nTipoFormattazione
    If nTipoFormattazione = DevExpress.Utils.FormatType.Custom Then
      frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatString = strFormattazione
    ElseIf nTipoFormattazione = DevExpress.Utils.FormatType.Numeric Then
      ' Numeric columns take their format from nDecimali, e.g. 2 gives "n2"; strFormattazione is
      ' used only for Custom and for the sum footer.
      frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatString = "n" & nDecimali
    End If
    If bColonnaSomma Then
      frmGriglia.grdVista.Columns(nIndiceColonna).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
      frmGriglia.grdVista.Columns(nIndiceColonna).SummaryItem.DisplayFormat = strFormattazione
    End If
  End Sub

  ''' <summary>
  ''' Returns the first element, or 0 for Nothing or an empty array.
  ''' </summary>
  Function RilevaIndiceToGrid(ByVal arr() As Integer) As Long
    If arr Is Nothing OrElse arr.Length = 0 Then Return 0
    Return arr(0)
  End Function

End Module
