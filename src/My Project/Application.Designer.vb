Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RoadRunnerLoggerSetup.MainMenu
        End Sub
    End Class
End Namespace
