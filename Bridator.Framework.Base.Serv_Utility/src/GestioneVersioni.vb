Option Explicit On
Option Strict On

Public Class GestioneVersioni

    '-------------------------------------------------------------------------------------
    Public Shared Function CompareVersion(ByVal strVers1 As String, _
                                           ByVal strVers2 As String) As Integer
        ' ------------------------------------------------------------------------------
        ' Confronta la versione di 2 oggetti: restituisce:
        '  1=la versione2 è successiva alla versione 1;
        '  0=le due versioni sono identiche
        ' -1=la versione2 è antecedente alla versione 1;
        ' -2=formato versioni errato
        ' Il formato delle versioni deve essere conforme : 9.9.9.9
        ' --------------------------------------------------------------------------------
        ' Esempio di uso: int i=CompareVersion (ObjVers1, ObjVers2)
        ' --------------------------------------------------------------------------------
        ' Se entrambe le versioni sono "" ritorna 0
        ' --------------------------------------------------------------------------------
        Dim intPos1 As Integer
        Dim intPos2 As Integer

        ' This is the base case of the recursion: both remainders have been used up.
        If strVers1 = "" And strVers2 = "" Then Return 0
        ' --------------------------------------------------------------------------------
        ' Cerca primo punto
        intPos1 = InStr(1, strVers1, ".", CompareMethod.Binary)
        intPos2 = InStr(1, strVers2, ".", CompareMethod.Binary)
        ' Both versions need the same number of segments. "1.2" against "1.2.3" reaches a level
        ' where only one side still has a dot, and returns -2.
        If intPos1 = 0 Or intPos2 = 0 Then
            'Significa che è  finita una delle due versioni e quindi non è  allineata
            If intPos1 <> intPos2 Then Return -2
        End If
        ' --------------------------------------------------------------------------------
        'Caso in cui una versione supera l'altra di numero GG
        If intPos1 = 0 Then intPos1 = Len(strVers1) + 1
        ' Without a dot, the position is Len + 1, so the whole string is the segment and the
        ' remainder is empty.
        If intPos2 = 0 Then intPos2 = Len(strVers2) + 1
        ' --------------------------------------------------------------------------------
        ' Isola il tronco primo valore 
        Dim strVersTr1 As String = Microsoft.VisualBasic.Left(strVers1, intPos1 - 1)
        ' Segments are compared as numbers, not as text: "1.10" against "1.9" gives -1, because 10
        ' > 9.
        Dim strVersTr2 As String = Microsoft.VisualBasic.Left(strVers2, intPos2 - 1)
        ' Isola il resto del valore da verificare
        strVers1 = Microsoft.VisualBasic.Right(strVers1, _
                    CInt(IIf(Len(strVers1) < intPos1, 0, Len(strVers1) - intPos1)))
        strVers2 = Microsoft.VisualBasic.Right(strVers2, _
                    CInt(IIf(Len(strVers2) < intPos2, 0, Len(strVers2) - intPos2)))
        ' --------------------------------------------------------------------------------
        ' Verifica che i due tronchi siano numerici
        If Not (IsNumeric(strVersTr1) And IsNumeric(strVersTr2)) Then
            ' An empty segment fails IsNumeric and gives -2. This covers "1..2", and "" against
            ' "5".
            Return (-2)
        End If
        ' --------------------------------------------------------------------------------
        ' Effettua il controllo sulla successione tra le versioni
        Dim intEsito As Integer = CompareVersion(strVers1, strVers2)
        If intEsito = -2 Then
            ' Ritorna l'errore di compatiliblità  tra versioni
            Return (-2)
        ElseIf CInt(strVersTr1) = CInt(strVersTr2) Then
            ' se si sono uguali
            Return (intEsito)
        ElseIf CInt(strVersTr1) > CInt(strVersTr2) Then
            Return (-1)
        ElseIf CInt(strVersTr1) < CInt(strVersTr2) Then
            Return (1)
        Else
            ' è  andato in una condizione strana
            Return (-2)
        End If
    End Function

End Class
