Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FreeIPScanner_1.Form1
        End Sub
    End Class
End Namespace
