Imports System.Windows.Forms

Public Class FormHelper
#Region "Dichiarazioni Private"

  ''' <summary>
  ''' Class name found by reflection; it is put together with the method name in the message of
  ''' every wrapped exception here.
  ''' </summary>
  Private Shared ReadOnly mClassName As String = System.Reflection.MethodBase.GetCurrentMethod().ReflectedType.Name

#End Region
#Region "Dichiarazioni pubbliche"

#End Region

#Region "Costruttore"
#End Region

#Region "Metodi"
  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      VediSeIlFormEAperto
  '    DESCRIZIONE :      Controlla se il form specificato da "name" è aperto nella maschera parent
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function VediSeIlFormEAperto(ByVal name As String, ByVal parent As Form, ByVal isMdi As Boolean, ByVal isOwned As Boolean) As Form
    ' Searches the parent's MDI children when isMdi is True; otherwise it searches the owned
    ' forms, but only when isOwned is True. With both False, the result is Nothing and no search
    ' is done. A Nothing parent fails inside the Try and comes back as an ApplicationException.
    Try
      Dim f As Form = Nothing
      If (isMdi) Then
        f = CheckFormList(parent.MdiChildren, name)
      Else
        If (isOwned) Then f = CheckFormList(parent.OwnedForms, name)
      End If
      Return f
    Catch ex As Exception
      Throw New ApplicationException(" " & mClassName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
    End Try
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CheckFormList
  '    DESCRIZIONE :      Cerca nella lista il form con il nome specificato
  ' --------------------------------------------------------------------------------------------------------
  Private Shared Function CheckFormList(ByVal formList As Form(), ByVal name As String) As Form
    ' Returns the first form whose Name equals name, ignoring case through ToLower, or Nothing
    ' when none matches. A Nothing name or list raises an error that is wrapped as an
    ' ApplicationException.
    Try
      Dim f As Form = Nothing
      For Each fo As Form In formList
        If (fo.Name.ToLower = name.ToLower) Then
          f = fo
          Exit For
        End If
      Next
      Return f
    Catch ex As Exception
      Throw New ApplicationException(" " & mClassName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
    End Try
  End Function
#End Region

End Class
