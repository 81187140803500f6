''' <summary>
''' Compare two items in a ListView.
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer

#Region "Variabilo private"

    ''' <summary>
    ''' Index of the subitem to compare, where 0 is the text of the item itself. Compare handles
    ''' columns 1 and 3 specially.
    ''' </summary>
    Private _intCol As Integer
    ''' <summary>
    ''' Compare applies this last, by negating its result.
    ''' </summary>
    Private _enOrder As SortOrder

#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Starts at column 0 in ascending order.
    ''' </summary>
    Public Sub New()

        _intCol = 0
        _enOrder = SortOrder.Ascending

    End Sub

    Public Sub New(ByVal intColumn As Integer)

        _intCol = intColumn
        _enOrder = SortOrder.Ascending

    End Sub

#End Region

#Region "Proprietà della classe"

    Public Property SortColumn() As Integer

        Get

            Return _intCol

        End Get

        Set(ByVal value As Integer)

            _intCol = value

        End Set

    End Property

    Public Property Order() As SortOrder

        Get

            Return _enOrder

        End Get

        Set(ByVal Value As SortOrder)

            _enOrder = Value

        End Set

    End Property

#End Region

#Region "Interfaccia IComparer"

    ''' <summary>
    ''' Used by ListView sorting. Both arguments must be ListViewItem, and ListViewItemExplorer when
    ''' the column is 3; otherwise the casts throw InvalidCastException.
    ''' </summary>
    Public Function Compare(ByVal objX As Object, ByVal objY As Object) As Integer Implements IComparer.Compare

        Dim intRetvalue As Integer = -1

        ' Both items' subitem counts are checked. When the sort column is past bridator last subitem,
        ' the two items count as equal.
        If _intCol > CType(objX, ListViewItem).SubItems.Count - 1 OrElse _intCol > CType(objY, ListViewItem).SubItems.Count - 1 Then Return 0

        ' The text in column 1 is parsed with CDate, which follows the current culture. Text that
        ' isn't a date throws InvalidCastException.
        If _intCol = 1 Then

            intRetvalue = Date.Compare(CDate(CType(objX, ListViewItem).SubItems(_intCol).Text), CDate(CType(objY, ListViewItem).SubItems(_intCol).Text))

        ElseIf _intCol = 3 Then

            ' Size is compared as a number taken from the item, not from its displayed text, so 9
            ' sorts before 10 even though "10" comes before "9" as text.
            Dim lngSizeX As Long = CType(objX, ListViewItemExplorer).Size
            Dim lngSizeY As Long = CType(objY, ListViewItemExplorer).Size

            If lngSizeX < lngSizeY Then

                intRetvalue = -1

            ElseIf lngSizeX > lngSizeY Then

                intRetvalue = 1

            Else

                intRetvalue = 0

            End If

        Else

            ' Every other column is compared as text, ignoring case.
            intRetvalue = String.Compare(CType(objX, ListViewItem).SubItems(_intCol).Text, CType(objY, ListViewItem).SubItems(_intCol).Text, True)

        End If

        ' Example: sizes 10 and 20 give -1, and descending order turns that into 1, so the larger
        ' item comes first.
        If _enOrder = SortOrder.Descending Then intRetvalue = -intRetvalue

        Return intRetvalue

    End Function

#End Region

End Class
