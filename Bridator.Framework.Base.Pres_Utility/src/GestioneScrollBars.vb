Imports System.Windows.Forms

'''	<summary>
'''	Classe contenente Utility generiche per la gestione degli Scroll
'''	</summary>
Public Class GestioneScrollBars

    ''' <summary>
    ''' Holds only shared members. The private constructor prevents instances.
    ''' </summary>
    Private Sub New()

    End Sub


    ' Variabile che gestisce lo scroll veloce delle righe all'interno della Griglia.
    Private Const _intLINE_SCROLL_ROW As Integer = 24

    ' Variabile che gestisce lo scroll veloce delle Pagine all'interno della Griglia.
    Private Const _intPAGE_SCROLL_ROW As Integer = 240

    ' Variabile che gestisce lo scroll veloce delle colonne all'interno della Griglia.
    Private Const _intLINE_SCROLL_COL As Integer = 10

    '''	<summary>
    '''	Gestore di Scroll
    '''	</summary>
    Public Shared Sub ScrollChange(ByVal objControl As ScrollableControl, ByVal intMsg As Integer, ByVal intWParam As Integer)

        ' Message 8 is ignored outright. Only 277 and 276 move the panel.
        If intMsg = 8 Then
            Exit Sub
        End If

        Dim intX As Integer, intY As Integer

        If intMsg = 277 Then

            ' AutoScrollPosition reads back negative offsets but is set with positive ones,
            ' hence the sign flips below. Example: Y = -100 with wParam 1 gives 100 + 24 =
            ' 124, one 24-pixel step further.
            intX = Math.Abs(objControl.AutoScrollPosition.X)
            intY = objControl.AutoScrollPosition.Y

            ' A wParam other than 0 to 3 leaves the position unchanged.
            Select Case intWParam

                Case 0

                    intY = -intY - _intLINE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intX, intY)

                Case 1

                    intY = -intY + _intLINE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intX, intY)

                Case 2

                    intY = -intY - _intPAGE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intX, intY)

                Case 3

                    intY = -intY + _intPAGE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intX, intY)

            End Select

        ElseIf intMsg = 276 Then

            ' The names are swapped here: intX holds the vertical offset and intY the
            ' horizontal one, so the point is built as (intY, intX). Page steps reuse the
            ' 240-pixel row value.
            intX = Math.Abs(objControl.AutoScrollPosition.Y)
            intY = objControl.AutoScrollPosition.X

            Select Case intWParam

                Case 0

                    intY = -intY - _intLINE_SCROLL_COL
                    objControl.AutoScrollPosition = New Drawing.Point(intY, intX)

                Case 1

                    intY = -intY + _intLINE_SCROLL_COL
                    objControl.AutoScrollPosition = New Drawing.Point(intY, intX)

                Case 2

                    intY = -intY - _intPAGE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intY, intX)

                Case 3

                    intY = -intY + _intPAGE_SCROLL_ROW
                    objControl.AutoScrollPosition = New Drawing.Point(intY, intX)

            End Select

        End If

    End Sub

    '''	<summary>
    '''	Imposta lo scroll nella posizione iniziale
    '''	</summary>
    Public Shared Sub SetScrollInitPosition(ByVal objControl As ScrollableControl)

        objControl.AutoScrollPosition = New Drawing.Point(0, 0)

    End Sub

End Class
