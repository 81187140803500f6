Option Strict On
Option Explicit On

Namespace My

    'Avvio dell'applicazione: frmInizio è la finestra principale (frmEmail per il gestore posta)
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            ' con i tre argomenti del gestore posta (operatore, utente, database) la finestra principale è frmEmail
            If Me.CommandLineArgs.Count = 3 Then
                Me.MainForm = Global.GesLab.Net.frmEmail
            Else
                Me.MainForm = Global.GesLab.Net.frmInizio
            End If
        End Sub
    End Class

End Namespace
