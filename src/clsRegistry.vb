Public Class clsRegistry
    ' The setup's answers are kept for the logger in the current user's registry
    Private Const _appName As String = "RoadRunnerLogger"
    Private Const _section As String = "Startup"

    Public Function GetRegistryStartup(keyName As String, defaultValue As String) As String
        Return GetSetting(_appName, _section, keyName, defaultValue)
    End Function
    Public Sub SetRegistryStartup(keyName As String, value As String)
        SaveSetting(_appName, _section, keyName, value)
    End Sub
End Class
