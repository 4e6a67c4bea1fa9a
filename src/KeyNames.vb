Public Class KeyNames
    ''' <summary>
    ''' The name of the trial file in the settings folder.
    ''' </summary>
    Public Const TRIAL As String = "trial.txt"
End Class
