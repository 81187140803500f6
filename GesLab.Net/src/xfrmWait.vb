''' <summary>
''' Finestra di attesa mostrata dallo SplashScreenManager (ImpostaFormAttesa, esportazioni, invii)
''' </summary>
Public Class xfrmWait
    Inherits DevExpress.XtraWaitForm.WaitForm

    Public Sub New()
        Me.Text = "Attendere..."
    End Sub

End Class
