Public NotInheritable Class frmDialogWait

    Friend Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByVal lpdwProcessId As Integer) As Integer
    Friend Declare Function AttachThreadInput Lib "user32" (ByVal idAttach As Integer, ByVal idAttachTo As Integer, ByVal fAttach As Integer) As Integer
    Friend Declare Function GetForegroundWindow Lib "user32" () As Integer

    Private Sub frmDialogWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ForceForegroundWindow(Me)
    End Sub

    Friend Shared Sub ForceForegroundWindow(ByVal frmForm As Form)
        '
        ' Forces the Form to come to the foreground - makes use of API calls
        ' to obtain thread ids and set focus to a particular window
        '

        If frmForm.IsDisposed Then Exit Sub

        ' Get the form window Handle and process Id
        Dim idThreadForeground As Integer = GetWindowThreadProcessId(GetForegroundWindow, 0)
        ' Reading Handle creates the window if needed. Only the thread id is used, and the process
        ' id is not requested.
        Dim idThreadSelf As Integer = GetWindowThreadProcessId(frmForm.Handle.ToInt32, 0)

        ' Determine whether or not this thread is already in the foreground
        If idThreadForeground <> idThreadSelf Then

            ' Thread is not already in the foreground so shift focus to it
            AttachThreadInput(idThreadForeground, idThreadSelf, 1)
            ' Attaching the foreground thread's input to this thread lets Activate take focus,
            ' which Windows otherwise refuses to a window of a background thread.
            frmForm.Activate()
            ' Detach right after activating, so the two threads do not keep sharing input state.
            AttachThreadInput(idThreadForeground, idThreadSelf, 0)
        Else

            ' Thread is in the foreground so just activate the form
            frmForm.Activate()
        End If

    End Sub

End Class
