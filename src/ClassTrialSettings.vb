''' <summary>
''' Carries the camo value that Class_IOsettings deserializes from the settings file.
''' </summary>
Public Class ClassTrialSettings
    Public camo As String
End Class
