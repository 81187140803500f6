' Calendar helpers for leap years, year lengths, month and quarter boundaries, and Italian names
' for weekdays, months and quarters, all exposed as shared functions on a class that cannot be
' instantiated. The three enums give months 1–12, quarters 1–4 and weekdays 0–6, and the Select
' Case blocks translate between them. Date-based overloads reduce a date to its year and its month
' or quarter, then call the number-based overload. The quarter functions in turn build their
' result through DataInizioMese or DataFineMese. No state is kept between calls.
Imports Microsoft.VisualBasic
Public Class Anno
    ''' <summary>
    ''' Quarter numbers 1–4, used as case labels; the quarter functions take a plain Integer rather
    ''' than this enum.
    ''' </summary>
    Public Enum EnumTrimestre
        Trimestre1 = 1
        Trimestre2 = 2
        Trimestre3 = 3
        Trimestre4 = 4
    End Enum
    ''' <summary>
    ''' Month numbers match Date.Month, which lets the Select Case blocks compare dtmDataRif.Month
    ''' directly with these members.
    ''' </summary>
    Public Enum EnumMese
        Gennaio = 1
        Febbraio = 2
        Marzo = 3
        Aprile = 4
        Maggio = 5
        Giugno = 6
        Luglio = 7
        Agosto = 8
        Settembre = 9
        Ottobre = 10
        Novembre = 11
        Dicembre = 12
    End Enum
    Public Enum EnumGiornoSett
        Domenica = 0
        Lunedi = 1
        Martedi = 2
        Mercoledi = 3
        Giovedi = 4
        Venerdi = 5
        Sabato = 6
    End Enum
    '***********************************************************************
    'COSTRUTTORE DELLA CALSSE
    Private Sub New()

    End Sub
    '**************************************************************************************************
    'FUNZIONI

    ' ANNI BISESTILI
    ' Definiamo a=anno
    ' se
    ' a mod (4)=0, anno bisestile => ad anni multipli di 4 
    '              a cui associamo 366 giorni
    ' a mod (100)=0, anno non bisestile => ad anni multipli di 100,
    '              a cui associamo 365 giorni
    ' a mod (400)=0, anno bisestile => ad anni multipli di 400
    '              a cui associamo 366 giorni
    'QUINDI L'ANNO E' BISESTILE SE:

    Public Shared Function IsBisestile(ByVal intAnno As Integer) As Boolean
        ' Worked cases: 2024 gives True (mod 4 = 0, mod 100 = 24); 1900 gives False (mod 100 = 0
        ' and mod 400 = 300); 2000 gives True through the mod 400 test alone.
        Return ((intAnno Mod 4 = 0) And _
                (intAnno Mod 100 <> 0)) Or _
               (intAnno Mod 400 = 0)
    End Function
    '==================================================================
    Public Shared Function NumGiorni(ByVal intAnno As Integer) As Integer
        ' IIf returns Object, so CInt turns the chosen 366 or 365 back into an Integer.
        Return CInt(IIf(IsBisestile(intAnno), 366, 365))
    End Function

    ''' <summary>
    ''' Returns 366 when the period is counted as touching a 29 February and 365 otherwise. Within a
    ''' single year the decision rests on the year alone, so 01/03/2024–31/12/2024 still gives 366.
    ''' Across years the start year and the end year are the ones tested.
    ''' </summary>
    Public Shared Function NumGiorni(ByVal dtmInizioPer As Date, _
                                     ByVal dtmFinePer As Date) As Integer
        'Calcola il numero effettivo di giorni dell'anno
        'Può  capitare che il periodo contenga anni 'intermedi'

        Dim intRet As Integer = 365
        Dim intAnno As Integer
        Dim dtm As Date

        ' Same year: the period bounds inside the year play no part.
        If dtmInizioPer.Year = dtmFinePer.Year Then
            If Anno.IsBisestile(dtmInizioPer.Year) Then intRet = 366
        Else
            intAnno = dtmInizioPer.Year
            If Anno.IsBisestile(intAnno) Then
                ' Built only after the leap test, since 29 February does not exist in other years
                ' and the Date constructor would throw.
                dtm = New Date(intAnno, 2, 29)
                ' Example: 15/01/2024 to 10/01/2025 gives 366 because 2024 is leap and 15/01 is on
                ' or before 29/02/2024; starting on 01/03/2024 instead gives 365, as 2025 is not
                ' leap.
                If dtmInizioPer <= dtm Then intRet = 366
            End If
            intAnno = dtmFinePer.Year
            If Anno.IsBisestile(intAnno) Then
                dtm = New Date(intAnno, 2, 29)
                ' The end year counts only when the period reaches its 29 February, e.g.
                ' 01/12/2023 to 01/03/2024 gives 366, to 28/02/2024 gives 365.
                If dtmFinePer >= dtm Then intRet = 366
            End If
        End If

        Return intRet
    End Function
    '==================================================================
    Public Shared Function DataInizioMese(ByVal intAnno As Integer, _
                                           ByVal intNumMese As Integer) As Date
        'Calcola la data iniziale del mese 
        Dim dtm As Date
        ' A month outside 1–12 makes the Date constructor throw ArgumentOutOfRangeException; the
        ' result is at midnight.
        dtm = New Date(intAnno, intNumMese, 1)
        Return dtm
    End Function

    ''' <summary>
    ''' Drops the day and time of dtmDataRif, e.g. 17/05/2024 15:30 gives 01/05/2024 00:00.
    ''' </summary>
    Public Shared Function DataInizioMese(ByVal dtmDataRif As Date) As Date
        'Calcola la data iniziale del mese di competenza della data passata
        Return DataInizioMese(dtmDataRif.Year, dtmDataRif.Month)
    End Function
    '==================================================================
    Public Shared Function DataFineMese(ByVal intAnno As Integer, _
                                           ByVal intNumMese As Integer) As Date
        'Calcola la data finale del mese 
        Dim dtm As Date
        ' DaysInMonth supplies the last day, so February ends on the 29th in leap years, e.g.
        ' (2024, 2) gives 29/02/2024 and (2023, 2) gives 28/02/2023.
        dtm = New Date(intAnno, intNumMese, Date.DaysInMonth(intAnno, intNumMese))
        Return dtm
    End Function

    ''' <summary>
    ''' The result is at midnight of the last day, so a date later on that same day compares greater
    ''' than it.
    ''' </summary>
    Public Shared Function DataFineMese(ByVal dtmDataRif As Date) As Date
        'Calcola la data finale del mese di competenza della data passata
        Return DataFineMese(dtmDataRif.Year, dtmDataRif.Month)
    End Function

    '==================================================================

    Public Shared Function DataInizioTrimestre(ByVal intAnno As Integer, _
                                                ByVal intNumTrim As Integer) As Date
        'Calcolo la data di inizio del Trimestre
        Dim intMese As Integer
        ' A quarter outside 1–4 matches no case and leaves intMese at 0, so the DataInizioMese
        ' call below throws from the Date constructor.
        Select Case intNumTrim
            Case Anno.EnumTrimestre.Trimestre1
                intMese = Anno.EnumMese.Gennaio
            Case Anno.EnumTrimestre.Trimestre2
                intMese = Anno.EnumMese.Aprile
            Case Anno.EnumTrimestre.Trimestre3
                intMese = Anno.EnumMese.Luglio
            Case Anno.EnumTrimestre.Trimestre4
                intMese = Anno.EnumMese.Ottobre
        End Select

        Return Anno.DataInizioMese(intAnno, intMese)
    End Function

    Public Shared Function DataInizioTrimestre(ByVal dtmDataRif As Date) As Date
        'Calcolo la data di inizio del Trimestre di competenza della data passata

        Dim intAnno As Integer = dtmDataRif.Year
        Dim intTrimestre As Integer

        ' Month to quarter, e.g. 14/08/2024 is month 8, quarter 3, start 01/07/2024; each month
        ' 1–12 has a case, so intTrimestre is always set.
        Select Case dtmDataRif.Month
            Case Anno.EnumMese.Gennaio, _
                 Anno.EnumMese.Febbraio, _
                 Anno.EnumMese.Marzo
                intTrimestre = Anno.EnumTrimestre.Trimestre1
            Case Anno.EnumMese.Aprile, _
                 Anno.EnumMese.Maggio, _
                 Anno.EnumMese.Giugno
                intTrimestre = Anno.EnumTrimestre.Trimestre2
            Case Anno.EnumMese.Luglio, _
                 Anno.EnumMese.Agosto, _
                 Anno.EnumMese.Settembre
                intTrimestre = Anno.EnumTrimestre.Trimestre3
            Case Anno.EnumMese.Ottobre, _
                 Anno.EnumMese.Novembre, _
                 Anno.EnumMese.Dicembre
                intTrimestre = Anno.EnumTrimestre.Trimestre4
        End Select
        Return Anno.DataInizioTrimestre(intAnno, intTrimestre)
    End Function
    '==================================================================
    Public Shared Function DataFineTrimestre(ByVal intAnno As Integer, _
                                              ByVal intNumTrim As Integer) As Date
        'Calcolo la data di fine Trimestre

        Dim intMese As Integer
        ' Picks the last month of the quarter and DataFineMese adds its final day: quarter 1 gives
        ' 31/03, quarter 3 gives 30/09; any other number leaves month 0 and the call throws.
        Select Case intNumTrim
            Case Anno.EnumTrimestre.Trimestre1
                intMese = Anno.EnumMese.Marzo
            Case Anno.EnumTrimestre.Trimestre2
                intMese = Anno.EnumMese.Giugno
            Case Anno.EnumTrimestre.Trimestre3
                intMese = Anno.EnumMese.Settembre
            Case Anno.EnumTrimestre.Trimestre4
                intMese = Anno.EnumMese.Dicembre
        End Select

        Return Anno.DataFineMese(intAnno, intMese)

    End Function

    Public Shared Function DataFineTrimestre(ByVal dtmDataRif As Date) As Date
        'Calcolo la data di fine Trimestre di competenza della data passata
        Dim intAnno As Integer = dtmDataRif.Year
        Dim intTrimestre As Integer

        ' Same month-to-quarter mapping as in DataInizioTrimestre, so 14/08/2024 ends at
        ' 30/09/2024.
        Select Case dtmDataRif.Month
            Case Anno.EnumMese.Gennaio, _
                 Anno.EnumMese.Febbraio, _
                 Anno.EnumMese.Marzo
                intTrimestre = Anno.EnumTrimestre.Trimestre1
            Case Anno.EnumMese.Aprile, _
                 Anno.EnumMese.Maggio, _
                 Anno.EnumMese.Giugno
                intTrimestre = Anno.EnumTrimestre.Trimestre2
            Case Anno.EnumMese.Luglio, _
                 Anno.EnumMese.Agosto, _
                 Anno.EnumMese.Settembre
                intTrimestre = Anno.EnumTrimestre.Trimestre3
            Case Anno.EnumMese.Ottobre, _
                 Anno.EnumMese.Novembre, _
                 Anno.EnumMese.Dicembre
                intTrimestre = Anno.EnumTrimestre.Trimestre4
        End Select
        Return Anno.DataFineTrimestre(intAnno, intTrimestre)

    End Function


    ''' <summary>
    ''' Translates each DayOfWeek by name rather than by casting; the time of day of dtmData plays
    ''' no part.
    ''' </summary>
    Public Shared Function RetNumGiornoSettimana(ByVal dtmData As Date) As EnumGiornoSett
        'Date ed i loro numeri distintivi di inizio ciclo
        ' 01/01/0001 è lunedi quindi è il giorno numero 1
        'd.DayOfWeek =  <Domenica, lunedi,martedi,mecoledi,giovedi,venerdi,sabato>
        '                <0,         1,    2,      3,       4,    5,    6>
        '                uguale a quelli di EnumGiornoSett
        '---------------------------------------------------------
        'Date.MaxValue è venerdi 31/12/9999 23:59:59.9999999
        Dim intGG As EnumGiornoSett
        Select Case dtmData.DayOfWeek
            Case DayOfWeek.Sunday : intGG = EnumGiornoSett.Domenica
            Case DayOfWeek.Monday : intGG = EnumGiornoSett.Lunedi
            Case DayOfWeek.Tuesday : intGG = EnumGiornoSett.Martedi
            Case DayOfWeek.Wednesday : intGG = EnumGiornoSett.Mercoledi
            Case DayOfWeek.Thursday : intGG = EnumGiornoSett.Giovedi
            Case DayOfWeek.Friday : intGG = EnumGiornoSett.Venerdi
            Case DayOfWeek.Saturday : intGG = EnumGiornoSett.Sabato
        End Select
        Return intGG

    End Function

    Public Shared Function RetGiornoSettimana(ByVal dtmData As Date) As String
        Dim strGG As String
        'Date ed i loro numeri distintivi di inizio ciclo
        ' 01/01/0001 è lunedi quindi è il giorno numero 1
        'd.DayOfWeek =  <Domenica, lunedi,martedi,mecoledi,giovedi,venerdi,sabato>
        '                <0,         1,    2,      3,       4,    5,    6>
        '                uguale a quelli di EnumGiornoSett
        '---------------------------------------------------------
        'Date.MaxValue è venerdi 31/12/9999 23:59:59.9999999

        If dtmData = Date.MinValue Then
            ' Date.MinValue stands for an empty date here, the same value ReadColumn returns for a
            ' DBNull date column, so no weekday name is produced for it.
            Return ""
        End If
        ' Goes through RetNumGiornoSettimana, so both functions agree on which weekday a date
        ' falls on.
        Select Case Anno.RetNumGiornoSettimana(dtmData)
            Case EnumGiornoSett.Domenica : strGG = "Domenica"
            Case EnumGiornoSett.Lunedi : strGG = "Lunedì"
            Case EnumGiornoSett.Martedi : strGG = "Martedì"
            Case EnumGiornoSett.Mercoledi : strGG = "Mercoledì"
            Case EnumGiornoSett.Giovedi : strGG = "Giovedì"
            Case EnumGiornoSett.Venerdi : strGG = "Venerdì"
            Case EnumGiornoSett.Sabato : strGG = "Sabato"
        End Select
        Return strGG

    End Function

    ' restituisce il nome del mese corrispondente al numero passato
    Public Shared Function RetNomeMese(ByVal intNumMese As Integer) As String
        ' Any number outside 1–12, including 0, returns an empty string instead of throwing.
        Select Case intNumMese
            Case EnumMese.Gennaio
                Return "Gennaio"
            Case EnumMese.Febbraio
                Return "Febbraio"
            Case EnumMese.Marzo
                Return "Marzo"
            Case EnumMese.Aprile
                Return "Aprile"
            Case EnumMese.Maggio
                Return "Maggio"
            Case EnumMese.Giugno
                Return "Giugno"
            Case EnumMese.Luglio
                Return "Luglio"
            Case EnumMese.Agosto
                Return "Agosto"
            Case EnumMese.Settembre
                Return "Settembre"
            Case EnumMese.Ottobre
                Return "Ottobre"
            Case EnumMese.Novembre
                Return "Novembre"
            Case EnumMese.Dicembre
                Return "Dicembre"
            Case Else
                Return ""
        End Select
    End Function
    ' restituisce il nome del trimestre corrispondente al numero passato
    Public Shared Function RetNomeTrimestre(ByVal intNumTrimestre As Integer, _
        Optional ByVal bolRomano As Boolean = True) As String

        ' bolRomano defaults to True, giving e.g. "II Trimestre"; False gives "Trimestre 2"; both
        ' forms return an empty string for numbers outside 1–4.
        If bolRomano = True Then
            Select Case intNumTrimestre
                Case 1
                    Return "I Trimestre"
                Case 2
                    Return "II Trimestre"
                Case 3
                    Return "III Trimestre"
                Case 4
                    Return "IV Trimestre"
                Case Else
                    Return ""
            End Select
        Else
            Select Case intNumTrimestre
                Case 1
                    Return "Trimestre 1"
                Case 2
                    Return "Trimestre 2"
                Case 3
                    Return "Trimestre 3"
                Case 4
                    Return "Trimestre 4"
                Case Else
                    Return ""
            End Select

        End If
    End Function


End Class
