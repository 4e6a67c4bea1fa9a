Public Class Form_report
    ''' <summary>
    ''' The colour at opacity per cent over black, opaque: 80 per cent of white gives 204, 204, 204.
    ''' </summary>
    Public Shared Function RGBalphaBlending(ByVal opacity As Integer, ByVal colour As Color) As Color
        Return Color.FromArgb(CInt(colour.R * opacity / 100), CInt(colour.G * opacity / 100), CInt(colour.B * opacity / 100))
    End Function
End Class
