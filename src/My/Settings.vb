Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves a setting that still holds its default as an empty value,
        ' so each one is set to its own value before a save: a first start then stores the
        ' defaults.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As Global.System.Configuration.SettingsProperty In Properties
                Me(setting.Name) = Me(setting.Name)
            Next
        End Sub

    End Class
End Namespace
