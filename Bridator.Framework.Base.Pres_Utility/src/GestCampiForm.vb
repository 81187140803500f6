' Copies a source column's value into its mapped destination column of a DataRow, but only when
' the destination has no meaningful value yet, judged by the destination column's data type.
Imports Bridator.Framework.Base.Serv_DefBase

Public Class GestCampiForm

    Private Sub New()
    End Sub

    Public Shared Sub ChekRiportoDa_A(ByVal colCampi As Dictionary(Of String, String), ByVal strNomeColonna As String, ByVal drRow As DataRow)
        Dim bolValorizzato As Boolean
        Dim colonnaDestinazione As String
        Dim strTipoDato As String

        ' colCampi maps a source column name to a destination column name, so an unmapped name
        ' leaves the row untouched.
        If Not colCampi.ContainsKey(strNomeColonna) Then Exit Sub

        colonnaDestinazione = colCampi.Item(strNomeColonna)

        ' Both columns must exist in the row's table, otherwise nothing is copied.
        If Not (drRow.Table.Columns.Contains(strNomeColonna) AndAlso _
                drRow.Table.Columns.Contains(colonnaDestinazione)) Then
            Exit Sub
        End If

        ' A Nothing or DBNull destination always counts as empty.
        If (drRow(colonnaDestinazione) IsNot Nothing AndAlso _
            drRow(colonnaDestinazione) IsNot DBNull.Value AndAlso _
            Not TypeOf (drRow(colonnaDestinazione)) Is DBNull) = False Then
            bolValorizzato = False

        Else
            ' The full type name is upper-cased for matching, e.g. "System.Int32" becomes
            ' "SYSTEM.INT32".
            strTipoDato = drRow.Table.Columns.Item(colonnaDestinazione).DataType.ToString().ToUpper()

            Select Case strTipoDato
                Case "SYSTEM.BOOLEAN" 'boolean
                    ' Only True counts as filled, so a False destination is overwritten.
                    If CType(drRow(colonnaDestinazione), Boolean) Then
                        bolValorizzato = True
                    End If

                Case "SYSTEM.DATETIME" 'DateTime
                    If CType(drRow(colonnaDestinazione), Date) > Date.MinValue Then
                        bolValorizzato = True
                    End If

                Case "SYSTEM.DECIMAL" 'decimal
                    ' Zero counts as empty, e.g. destination 0 and source 5 leaves the destination
                    ' at 5.
                    If CType(drRow(colonnaDestinazione), Decimal) <> 0 Then
                        bolValorizzato = True
                    End If

                Case "SYSTEM.INT32" 'int
                    If CType(drRow(colonnaDestinazione), Int32) <> 0 Then
                        bolValorizzato = True
                    End If

                Case "SYSTEM.STRING" 'string
                    If Not String.IsNullOrEmpty(drRow(colonnaDestinazione).ToString()) Then
                        bolValorizzato = True
                    End If

                Case "SYSTEM.BYTE[]" 'image
                    ' Any non-null byte array counts as filled, even an empty one.
                    bolValorizzato = True

                Case Else
                    ' Types not listed here, such as Int64 or Double, always count as empty and
                    ' are overwritten.
                    bolValorizzato = False

            End Select
        End If

        If Not bolValorizzato Then
            drRow(colonnaDestinazione) = drRow(strNomeColonna)
        End If

    End Sub

End Class
