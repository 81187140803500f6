' Computes Italian national holidays. Fixed dates are built by appending the year to day/month
' text constants and parsing the result with CDate. Easter and the following Monday come from an
' arithmetic Easter computation. Each holiday has its own shared accessor, and
' CalcolaGiorniDiFesta fills a Hashtable, keyed by holiday name, with the holidays of one month.
' GiorniDiFesta fills the table for one month or loops over all twelve, and GiornoFestaNazionale
' checks a date against the table for its month.
Imports System.Collections
Imports Microsoft.VisualBasic
Public Class Festivita
    '**********************************************************************************
    ' FESTIVITA'                                                     
    'Si nota che, se definiamo:
    ' a=anno, m=mese, g=giorno
    'allora si calcola:
    'M = (8(Int(a/100))+13)/25 con parte intera
    'S = Int(a/100)-Int(Int(a/100)/4)
    'e il resto r=(19(a mod 19)+15+S-M) mod 30 e' l'indice del giorno di Pasqua
    '*******************************************************************
    'Le festivita fisse sono:
    Private Const str_PRIMO_GEN As String = "01/01/"
    ''' <summary>
    ''' Each constant is day/month followed by a slash, so appending the year gives text like
    ''' "06/01/2024"; CDate parses it with the current culture, and the day-first layout relies on
    ''' that culture reading the day first.
    ''' </summary>
    Private Const str_EPIFANIA As String = "06/01/"
    'PASQUA CALCOLATA SOPRA
    'PASQUETTA CALCOLATA PASQUA + 1GG
    Private Const str_LIBERAZIONE As String = "25/04/"
    Private Const str_FESTA_DEL_LAVORO As String = "01/05/"
    Private Const str_FESTA_DELLA_REP As String = "02/06/"
    Private Const str_FERRAGOSTO As String = "15/08/"
    Private Const str_OGNISSANTI As String = "01/11/"
    Private Const str_IMMACOLATA_CON As String = "08/12/"
    Private Const str_NATALE As String = "25/12/"
    Private Const str_ST_STEFANO As String = "26/12/"
    '******************************************************
    'COSTRUTTORE NON UTILIZZABILE
    Private Sub New()

    End Sub

    '******************************************************
    'CALCOLO LA DATA DI PASQUA 
    Private Shared Function GiornoPasqua(ByVal intAnno As Integer) As Date
        'CALCOLA LA DATA SPECIFICO PER ANNI DOPO IL 1582
        Dim r As Integer
        Dim n As Integer
        Dim m As Integer
        Dim p As Integer
        Dim g As Integer
        Dim s As Integer
        Dim d As Integer
        Dim Res As String
        ' Worked example for 2024: r = 10, n = 20, m = 6, s = 9, p = 4, g = 4, d = 1; then m = 3,
        ' month n = 3 and day p = 31, giving 31/03/2024.
        r = intAnno Mod 19
        n = intAnno \ 100
        m = (8 * n + 13) \ 25
        s = n - (n \ 4) - m
        p = (s + 19 * r + 15) Mod 30
        g = p - (p \ 28) * (1 - (p \ 28) * (29 \ (p + 1)) * ((21 - r) \ 11))
        d = (intAnno + (intAnno \ 4) + g + 2 - n + (n \ 4)) Mod 7
        ' From here m, n and p are reused: n becomes the month, 3 or 4, and p the day, with 31
        ' subtracted when the month is April.
        m = g - d
        n = 3 + (m + 40) \ 44
        p = m + 28 - (31 * (n \ 4))
        ' Rebuilt as dd/MM/yyyy text and parsed by CDate, so the date has no time of day and
        ' depends on the current culture reading the day first.
        Res = p.ToString.PadLeft(2, CChar("0")) & "/" & _
                n.ToString.PadLeft(2, CChar("0")) & "/" & _
                intAnno.ToString.PadLeft(4, CChar("0"))
        Return CDate(Res)
    End Function
    '***************************************************************
    'RITORNA LA COLLECTION STANDARD DELLE FESTIVI DELL'ANNO
    'PRENDENDO SOLO I GIORNI DEL MESE INDICATO
    Private Shared Sub CalcolaGiorniDiFesta(ByRef colGiorni As Hashtable, ByVal intAnno As Integer, ByVal intMese As Integer)
        ' Adds the month's holidays to the caller's table under fixed names; months 2, 7, 9 and 10
        ' have no case and add nothing. Hashtable.Add throws on a duplicate key, so filling the
        ' same month twice into one table fails.
        Dim dtm As Date
        'NON CONSIDERO RECUPERI, DISCOPOLI ECC...
        Select Case intMese
            'GENNAIO
            Case 1
                colGiorni.Add("PrimoDellAnno", CDate(str_PRIMO_GEN & intAnno))
                colGiorni.Add("Epifania", CDate(str_EPIFANIA & intAnno))

                'MARZO 
            Case 3
                ' Easter is computed in both the March and the April cases because it can fall in
                ' either; the month test keeps each entry in its own month.
                dtm = GiornoPasqua(intAnno)
                If dtm.Month = intMese Then
                    colGiorni.Add("Pasqua", dtm)
                End If
                ' Pasquetta is tested on its own: with Easter on 31/03/2024 the Monday is
                ' 01/04/2024, which is added during the April pass.
                dtm = dtm.AddDays(1)
                If dtm.Month = intMese Then
                    colGiorni.Add("Pasquetta", dtm)
                End If

                'APRILE
            Case 4
                'può capitare che la pasquetta sia anche il primo di aprile...
                dtm = GiornoPasqua(intAnno)
                If dtm.Month = intMese Then
                    colGiorni.Add("Pasqua", dtm)
                End If
                dtm = dtm.AddDays(1)
                If dtm.Month = intMese Then
                    colGiorni.Add("Pasquetta", dtm)
                End If
                colGiorni.Add("Liberazione", CDate(str_LIBERAZIONE & intAnno))
            Case 5
                colGiorni.Add("FestaDelLavoro", CDate(str_FESTA_DEL_LAVORO & intAnno))
            Case 6
                colGiorni.Add("FestaDellaRepubblica", CDate(str_FESTA_DELLA_REP & intAnno))

                'AGOSTO
            Case 8
                colGiorni.Add("Ferragosto", CDate(str_FERRAGOSTO & intAnno))

                'NOVEMBRE
            Case 11
                colGiorni.Add("Ognissanti", CDate(str_OGNISSANTI & intAnno))

                'DICEMBRE
            Case 12
                colGiorni.Add("ImmacolataConcezione", CDate(str_IMMACOLATA_CON & intAnno))
                colGiorni.Add("Natale", CDate(str_NATALE & intAnno))
                colGiorni.Add("StStefano", CDate(str_ST_STEFANO & intAnno))

        End Select

    End Sub
    '*******************************************************************
    Public Shared Function PrimoDellAnno(ByVal intAnno As Integer) As Date
        ' Fixed-holiday accessors append the year to their constant and parse it, so they share
        ' the culture dependence of CDate.
        Return CDate(str_PRIMO_GEN & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function Epifania(ByVal intAnno As Integer) As Date
        Return CDate(str_EPIFANIA & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function Pasqua(ByVal intAnno As Integer) As Date
        Return GiornoPasqua(intAnno)


    End Function
    '*******************************************************************
    Public Shared Function Pasquetta(ByVal intAnno As Integer) As Date
        ' AddDays rolls over the month end, e.g. 31/03/2024 gives 01/04/2024.
        Return GiornoPasqua(intAnno).AddDays(1)

    End Function
    '*******************************************************************
    Public Shared Function Liberazione(ByVal intAnno As Integer) As Date
        Return CDate(str_LIBERAZIONE & intAnno)


    End Function
    '*******************************************************************
    Public Shared Function FestaDelLavoro(ByVal intAnno As Integer) As Date
        Return CDate(str_FESTA_DEL_LAVORO & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function FestaDellaRepubblica(ByVal intAnno As Integer) As Date
        Return CDate(str_FESTA_DELLA_REP & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function Ferragosto(ByVal intAnno As Integer) As Date
        Return CDate(str_FERRAGOSTO & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function Ognissanti(ByVal intAnno As Integer) As Date
        Return CDate(str_OGNISSANTI & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function ImmacolataConcezione(ByVal intAnno As Integer) As Date
        Return CDate(str_IMMACOLATA_CON & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function Natale(ByVal intAnno As Integer) As Date
        Return CDate(str_NATALE & intAnno)

    End Function
    '*******************************************************************
    Public Shared Function StStefano(ByVal intAnno As Integer) As Date
        Return CDate(str_ST_STEFANO & intAnno)
    End Function
    '*******************************************************************
    'RITORNA LA COLLECTION DELLE FESTE DEL MESE INDICATO
    Public Shared Function GiorniDiFesta(ByVal intAnno As Integer, ByVal intMese As Integer) As Hashtable
        ' A fresh table on each call, so one month's entries are never mixed with those of an
        ' earlier call.
        Dim colGiorni As New Hashtable

        CalcolaGiorniDiFesta(colGiorni, intAnno, intMese)

        Return colGiorni
    End Function

    '*******************************************************************
    'RITORNA LA COLLECTION DELLE FESTE 
    Public Shared Function GiorniDiFesta(ByVal intAnno As Integer) As Hashtable
        Dim intMese As Integer
        Dim colGiorni As New Hashtable

        ' All twelve months fill one table; names never collide because each holiday is added in a
        ' single month, Pasqua and Pasquetta included thanks to their month test.
        For intMese = 1 To 12
            CalcolaGiorniDiFesta(colGiorni, intAnno, intMese)
        Next

        Return colGiorni
    End Function
    '*************************************************************************
    ' Identifica se una data è festività nazionale 
    ' NON CONSIDERA ALTRE EVENTUALI FESTIVITA PATRONALI O ALTRO MENTRE IL
    ' COMPITO DI CONSIDERARE ALTRE FESTIVITA'PATRONALI SI PUO' ASSEGNARE, 
    ' ascrivere AL CODICE PROGRAMMATIVO DEL CHIAMANTE.
    Public Shared Function GiornoFestaNazionale(ByVal dtm As Date) As Boolean
        Dim dtmX As Date
        Dim coll As Hashtable

        ' Only the holidays of dtm's own month are built and compared; the comparison includes the
        ' time of day and the holiday dates sit at midnight, so dtm must carry no time to match.
        coll = GiorniDiFesta(dtm.Year, dtm.Month)
        For Each dtmX In coll.Values
            If dtm = dtmX Then
                Return True
            End If
        Next

        ' Reached when no holiday matches, including months whose table is empty.
        Return False
    End Function
End Class
