''' <summary>
''' Stores column values in caller-owned Object fields through SetField and reads them back through
''' the GetField functions, raising the Details and ColorId events along the way. SetField converts
''' the incoming value according to its runtime type, turns zero or empty results into DBNull, and
''' sets AreaUpd when a stored value actually changes. The getters map DBNull back to zero or an
''' empty string, so a cleared 0 reads back as 0. The row must belong to a DataTableBase whose
''' DataSet is a DataSetBase, because string handling reads settings from both.
''' </summary>
Public Class DataRowBase
    Inherits System.Data.DataRow

    'Costruttore
    Public Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
    End Sub

    Public Delegate Sub ColorIdEventHandler(ByVal sender As Object, ByVal e As DetailsEventArgs)

    Public Event Details(ByVal sender As Object, ByVal e As DetailsEventArgs)
    Public Event ColorId As DetailsEventHandler

    ''' <summary>
    ''' SetField sets this to True when it writes a value, or when it clears a field that was not
    ''' already DBNull; nothing in this class resets it.
    ''' </summary>
    Private _bolAreaUpd As Boolean = False
    Public Property AreaUpd() As Boolean
        Get
            Return _bolAreaUpd
        End Get
        Set(ByVal value As Boolean)
            _bolAreaUpd = value
        End Set
    End Property

    'setField
    Protected Function SetField(Of T)(ByRef field As Object, ByVal value As T, ByVal propertyName As String) As Boolean

        ' SetField returns False without touching field when Object.Equals finds the values equal,
        ' which needs both type and value to match, so an Int16 field never equals an Int32 value.
        ' Otherwise it stores the converted value or DBNull and returns True.
        Dim objValore As Object
        ' A Nothing string falls back to T, reaches the String case, becomes "" and is stored as
        ' DBNull.
        Select Case If(value Is Nothing, GetType(T), value.GetType()).ToString()
            Case "System.Int16"
                If Object.Equals(field, value) Then
                    _OnColorId(propertyName, value, False)
                    Return False
                End If

                objValore = Convert.ToInt16(value)

            Case "System.Int32"
                If Object.Equals(field, value) Then
                    _OnColorId(propertyName, value, False)
                    Return False
                End If

                objValore = Convert.ToInt32(value)

            Case "System.Int64"
                ' On the unchanged path Int64 and Decimal also raise Details, so listeners get the
                ' amount even when nothing is written.
                If Object.Equals(field, value) Then
                    _OnDetails(propertyName, value, False)
                    _OnColorId(propertyName, value, False)
                    Return False
                End If

                objValore = Convert.ToInt64(value)

            Case "System.Decimal"
                If Object.Equals(field, value) Then
                    _OnDetails(propertyName, value, False)
                    _OnColorId(propertyName, value, False)
                    Return False
                End If

                objValore = Convert.ToDecimal(value)

            Case "System.String"
                If Object.Equals(field, value) Then
                    _OnColorId(propertyName, value, False)
                    Return False
                End If

                ' With FiscaliDBSql, MemoText is stored as Base64 of its UTF-8 bytes and skips
                ' upper-casing and truncation; GetFieldString decodes it.
                If CType(Me.Table, DataTableBase)._objDbSetting.FiscaliDBSql AndAlso propertyName = "MemoText" Then
                    objValore = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Convert.ToString(value)))
                Else
                    ' Upper-casing happens before truncation: with MaxLength 5 and UcaseString on,
                    ' "abcdefg" becomes "ABCDE".
                    If CType(Me.Table.DataSet, DataSetBase).UcaseString Then
                        objValore = Convert.ToString(value).ToUpper()
                    Else
                        objValore = Convert.ToString(value)
                    End If

                    ' Trunc
                    If Me.Table.Columns(propertyName).MaxLength > 0 Then
                        objValore = Left(Convert.ToString(objValore), Me.Table.Columns(propertyName).MaxLength)
                    Else
                        objValore = Convert.ToString(objValore)
                    End If
                End If

            Case Else
                Throw New System.Exception("SetField Type " & value.GetType().ToString() & " non gestito.")
        End Select

        ' Decimal 0 formats as "0" and is cleared, while 0.00 does not format as "0" and is
        ' stored; the string "0" is also cleared. The method returns True even when the field was
        ' already DBNull.
        If objValore.ToString() = "0" Or objValore.ToString() = "" Then
            If System.DBNull.Value.Equals(field) Then
            Else
                AreaUpd = True
            End If

            field = System.DBNull.Value
        Else
            AreaUpd = True
            field = objValore
            Select Case value.GetType().ToString()
                Case "System.Int64", "System.Decimal"
                    'Solo in questi casi c'e' bisogno della funzione Details
                    _OnDetails(propertyName, value, False)

                Case Else
                    'Altrimenti, non occorre

            End Select
        End If

        ' ColorId receives the caller's original value, not the converted one, on both the stored
        ' and the cleared path.
        _OnColorId(propertyName, value, False)
        Return True
    End Function

    Protected Function GetFieldString(Of T)(ByRef field As T, ByVal propertyName As String) As String
        ' Reads DBNull as "", matching SetField, which stores "" as DBNull.
        If Object.Equals(field, DBNull.Value) Then
            Return ""
        Else
            If CType(Me.Table, DataTableBase)._objDbSetting.FiscaliDBSql AndAlso propertyName = "MemoText" Then
                Return (Text.Encoding.UTF8.GetString(Convert.FromBase64String(Convert.ToString(field))))
            Else
                Return (Convert.ToString(field))
            End If
        End If
    End Function

    Protected Function GetFieldShort(Of T)(ByRef field As T, ByVal propertyName As String) As Short
        If Object.Equals(field, DBNull.Value) Then
            Return (0)
        Else
            Return (Convert.ToInt16(field))
        End If
    End Function

    Protected Function GetFieldInt(Of T)(ByRef field As T, ByVal propertyName As String) As Integer
        If Object.Equals(field, DBNull.Value) Then
            Return (0)
        Else
            Return (Convert.ToInt32(field))
        End If
    End Function

    Protected Function GetFieldlong(Of T)(ByRef field As T, ByVal propertyName As String, ByVal bolNegative As Boolean) As Int64
        ' Each read of a non-null value raises Details. With bolNegative True, a stored 5 is
        ' returned as 5, but the event carries -5.
        Dim objlong As Int64 = 0
        If Object.Equals(field, DBNull.Value) Then
            Return objlong
        Else
            objlong = Convert.ToInt64(field)
            _OnDetails(propertyName, objlong, bolNegative)
            Return (objlong)
        End If
    End Function

    Protected Function GetFieldDec(Of T)(ByRef field As T, ByVal propertyName As String, ByVal bolNegative As Boolean) As Decimal
        Dim objdec As Decimal = New Decimal()
        If Object.Equals(field, DBNull.Value) Then
            Return objdec
        Else
            objdec = Convert.ToDecimal(field)
            _OnDetails(propertyName, objdec, bolNegative)
            Return (objdec)
        End If
    End Function

    Private Sub _OnDetails(ByVal ColumnName As String, ByVal Value As Object, ByVal bolNegative As Boolean)
        ' Returns when no handler is attached, so no event arguments are built.
        If DetailsEvent Is Nothing Then Return
        ' The negation converts the value to Decimal, so an Int64 reaches listeners as a Decimal.
        If bolNegative Then Value = Convert.ToDecimal(Value) * -1
        ' Me.Table is typed DataTable, so this is the bare table name, without the schema prefix
        ' that DataTableBase.TableName adds.
        RaiseEvent Details(Me, New DetailsEventArgs(ColumnName, Me.Table.TableName, Value))
    End Sub

    Private Sub _OnColorId(ByVal ColumnName As String, ByVal Value As Object, ByVal bolNegative As Boolean)
        If ColorIdEvent Is Nothing Then Return
        RaiseEvent ColorId(Me, New DetailsEventArgs(ColumnName, Me.Table.TableName, Value))
    End Sub

End Class
