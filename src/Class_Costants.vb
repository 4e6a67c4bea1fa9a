Public Class Class_Costants
    ''' <summary>
    ''' The settings folder of Class_ROOTPATH with its trailing "\", ready for a file name.
    ''' </summary>
    Public Shared ReadOnly secureFolder As String = New Class_ROOTPATH().SettingsPath & "\"
End Class
