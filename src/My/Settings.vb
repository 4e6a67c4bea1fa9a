Imports System.ComponentModel
Imports System.Configuration

Namespace My

    ''' <summary>
    ''' Mono's settings provider writes a value that is still at its default as an empty one, which
    ''' reads back as an empty colour, text or list. Before each save every value is given to itself,
    ''' so that it is written as it is.
    ''' </summary>
    Friend Module SettingsSaving
        Friend Sub KeepDefaults(ByVal sender As Object, ByVal e As CancelEventArgs)
            For Each value As SettingsPropertyValue In CType(sender, ApplicationSettingsBase).PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Module

    Partial Friend NotInheritable Class MySettings
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.SettingsSaving
            KeepDefaults(sender, e)
        End Sub
    End Class

    Partial Friend NotInheritable Class SettingsReport
        Private Sub SettingsReport_SettingsSaving(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.SettingsSaving
            KeepDefaults(sender, e)
        End Sub
    End Class

End Namespace
