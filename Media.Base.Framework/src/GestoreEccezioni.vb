Imports System.Text

''' <summary>
'''   Gestore di eccezzioni
''' </summary>
Public Class GestoreEccezioni
#Region "Dichiarazioni Private"

  ''' <summary>
  '''   Nome della classe
  ''' </summary>
  Private Shared ReadOnly mClassName As String = System.Reflection.MethodBase.GetCurrentMethod().ReflectedType.Name

#End Region

#Region "Incapsulamento"

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      BuildMessage
  '    DESCRIZIONE :      Create a stack trace and outer exception info
  '                       so we can get this information at any place just calling this method
  '
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function BuildMessage(ByVal className As String, ByVal method As Reflection.MethodBase, ByVal ex As Exception) As String
    Dim End_line As String = New String(Chr(45), 80)
    Dim Mid_line As String = New String(Chr(45), 10)

    Dim sb As New StringBuilder(String.Empty)

    sb.Append(">>")
    sb.AppendLine(End_line)
    sb.AppendFormat("Classe: {0} Metodo {1}", className, method.Name)
    sb.AppendLine()
    sb.AppendLine(Mid_line)

    If (Not ex.InnerException Is Nothing) Then
      Dim exInner As Exception = ex.InnerException
      Dim err As New Stack(Of String)
      While (Not exInner Is Nothing)
        err.Push(String.Format("Tipo eccezione: {0}", exInner.GetType)) ' get the TYPE of the inner exception
        err.Push(exInner.Message)
        err.Push(String.Empty)
        exInner = exInner.InnerException
      End While

      sb.AppendLine(Mid_line)
      sb.AppendLine()

      While (err.Count > 0)
        sb.AppendLine(err.Pop)
      End While
    End If

    sb.AppendLine(Mid_line)
    sb.AppendFormat("Eccezione più esterna: {0}", ex.GetType) ' get the TYPE of the outer exception
    sb.AppendLine()
    sb.AppendLine(Mid_line)
    sb.AppendLine(ex.Message)
    sb.Append("<<")
    Return sb.ToString()
  End Function

#End Region

End Class
