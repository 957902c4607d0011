Namespace My

    Partial Friend NotInheritable Class MySettings

        'Mono's settings provider writes only the values assigned during the run and leaves the others
        'empty, which the next start cannot read; so each loaded value is assigned before the save.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class
End Namespace
