''' <summary>Classe di collection per la gestione colonne con nome e posizione</summary>
<Serializable()>
Public Class ZoomListColumns
    Inherits CollectionBase

    ''' <summary>Aggiunta di una colonna</summary>
    ''' <param name="strColumnName">Il nome della colonna</param>
    ''' <param name="bolVisible">Lo stato della visualizzazione della colonna</param>
    ''' <param name="intPosition">La posizione della colonna</param>
    Public Function Add(ByVal strColumnName As String, ByVal bolVisible As Boolean, ByVal intPosition As Integer) As Int32
        ' Adds a column with explicit visibility and position. GroupByRow is always False on
        ' this path. Returns the new index.
        Dim objColumn As ZoomColumn

        objColumn = New ZoomColumn(strColumnName, bolVisible, intPosition, False)
        Return MyBase.List.Add(objColumn)
    End Function

    ''' <summary>Aggiunta di una colonna</summary>
    ''' <param name="strColumnName">Il nome della colonna</param>
    ''' <param name="bolGroupByRow">Lo stato di raggruppamento della colonna</param>
    Public Function Add(ByVal strColumnName As String, ByVal bolGroupByRow As Boolean) As Int32
        ' Adds a visible column at position 0 with the given grouping flag. Columns added this
        ' way all share position 0.
        Dim objColumn As ZoomColumn

        objColumn = New ZoomColumn(strColumnName, True, 0, bolGroupByRow)
        Return MyBase.List.Add(objColumn)
    End Function

    ''' <summary>Restituisce o imposta la colonna all'indice indicato</summary>
    ''' <param name="Index">L'indice della colonna</param>
    ''' <returns>La colonna</returns>
    Default Public Property Item(ByVal Index As Int32) As ZoomColumn
        Get
            ' An index out of range throws ArgumentOutOfRangeException.
            Return CType(List(Index), ZoomColumn)
        End Get
        Set(ByVal Value As ZoomColumn)
            List(Index) = Value
        End Set
    End Property

End Class
