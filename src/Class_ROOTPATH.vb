''' <summary>
''' Builds paths for a settings folder under the application's directory, and from it the paths of
''' the settings, counter and license files.
''' </summary>
Public Class Class_ROOTPATH
    Public Function SettingsPath() As String
        Return My.Application.Info.DirectoryPath & "\settings"
    End Function
    Public Function SettingsFilePath() As String
        Return Me.SettingsPath & "\settings.xml"
    End Function
    Public Function SettingsCounterFilePath() As String
        Return Me.SettingsPath & "\onlyOneCounter.txt"
    End Function
    Public Function LicensePath() As String
        Return Me.SettingsPath & "\license.txt"
    End Function
End Class
