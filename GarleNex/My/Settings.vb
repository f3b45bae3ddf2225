Namespace My

    ' This class allows you to handle specific events on the settings class:
    '  The SettingsSaving event is raised before the setting values are saved.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Gives each setting its own value again before the save. Mono's settings provider writes a
        ''' setting that was never assigned as an empty value, which would lose BuiltInTheme and the
        ''' other untouched settings at the next start; on .NET Framework this changes nothing.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Setting As System.Configuration.SettingsProperty In Me.Properties
                Me(Setting.Name) = Me(Setting.Name)
            Next
        End Sub

    End Class

End Namespace
