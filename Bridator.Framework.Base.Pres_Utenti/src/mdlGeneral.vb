''' <summary>
''' Holds the Friend enum RisOperazione for operation outcomes, with completion values 0 and 1 and
''' error values -1 and -2.
''' </summary>
Module mdlGeneral

    Friend Enum RisOperazione As Integer
        Completata = 0
        CompletataSuccesso = 1
        Errore = -1
        ErroreGrave = -2
    End Enum

End Module
