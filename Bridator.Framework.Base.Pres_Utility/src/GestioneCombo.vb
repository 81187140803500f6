''' <summary>
''' Builds a combo-values dataset from a dictionary: each key/value pair becomes one row tagged with
''' the combo definition name and a running id starting at 0, in the dictionary's enumeration order.
''' Rows are bulk-loaded without accepting changes, so they stay Added; an empty dictionary gives an
''' empty table.
''' </summary>
Public Class GestioneCombo

    Private Sub New()
    End Sub

    Public Shared Function GetDsCombo(ByVal strComboDefinition As String, _
                                      ByVal obj As System.Collections.Generic.Dictionary(Of String, String)) As Serv_DefBase.DataSetBase
        Dim objValoriCombo As New Serv_Persistenza.dsS002ValoriCombo
        objValoriCombo.S002ValoriCombo.BeginLoadData()
        Dim intId As Integer = 0
        For Each xElementoGenerico As System.Collections.Generic.KeyValuePair(Of String, String) In obj
            objValoriCombo.S002ValoriCombo.LoadDataRow(New Object() {strComboDefinition, _
                                                                     xElementoGenerico.Key, _
                                                                     xElementoGenerico.Value, _
                                                                     intId}, False)
            intId += 1
        Next
        objValoriCombo.S002ValoriCombo.EndLoadData()
        Return objValoriCombo
    End Function

End Class
