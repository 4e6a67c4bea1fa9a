Imports System.IO
Imports System.Xml.Serialization

Public Class Class_IOsettings
    ''' <summary>
    ''' Reads the trial settings from the settings file, or gives empty ones when there is no file.
    ''' </summary>
    Public Function recoverTrialInfo() As ClassTrialSettings
        Dim settingsFile As String = New Class_ROOTPATH().SettingsFilePath
        If Not File.Exists(settingsFile) Then Return New ClassTrialSettings
        Using reader As New StreamReader(settingsFile)
            Return CType(New XmlSerializer(GetType(ClassTrialSettings)).Deserialize(reader), ClassTrialSettings)
        End Using
    End Function
End Class
