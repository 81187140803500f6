''' <summary>
''' On load, sets txtData's DateTime to today's date at midnight, dropping the current time of day.
''' </summary>
Public Class frmSelezionaData

    Private Sub frmSelezionaData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtData.DateTime = DateTime.Now.Date
    End Sub
End Class
