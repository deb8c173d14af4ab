Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Under Mono, Save writes a setting that was never read as empty, and its default is then
        ' lost; so each setting is read before the settings are saved.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
