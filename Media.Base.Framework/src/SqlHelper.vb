Imports System.Data.SqlClient

''' <summary>
'''   Funzioni di accesso diretto al database SQL Server
''' </summary>
Public Class SqlHelper

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      ExecCommand
  '    DESCRIZIONE :      Esegue un comando (con eventuali parametri) e restituisce le righe interessate
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function ExecCommand(ByVal connectionString As String, ByVal commandText As String, ByVal commandType As CommandType, ByVal parametri() As SqlParameter) As Integer
    Using cn As New SqlConnection(connectionString)
      Using cmd As New SqlCommand(commandText, cn)
        cmd.CommandType = commandType
        If parametri IsNot Nothing Then cmd.Parameters.AddRange(parametri)
        cn.Open()
        Return cmd.ExecuteNonQuery()
      End Using
    End Using
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      ReadFieldsTable
  '    DESCRIZIONE :      Restituisce l'elenco dei campi della tabella separati da virgola
  '                       (racchiusi tra parentesi quadre se conParentesi è True)
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function ReadFieldsTable(ByVal connectionString As String, ByVal tabella As String, ByVal conParentesi As Boolean) As String
    Dim campi As New List(Of String)
    Using cn As New SqlConnection(connectionString)
      Using cmd As New SqlCommand("SELECT * FROM [" & tabella & "] WHERE 1=0", cn)
        cn.Open()
        Using dr As SqlDataReader = cmd.ExecuteReader()
          For i As Integer = 0 To dr.FieldCount - 1
            campi.Add(If(conParentesi, "[" & dr.GetName(i) & "]", dr.GetName(i)))
          Next
        End Using
      End Using
    End Using
    Return String.Join(",", campi)
  End Function

End Class
