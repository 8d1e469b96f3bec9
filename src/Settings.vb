Option Explicit On
Namespace My
    Partial Friend NotInheritable Class MySettings
        ' Mono saves a setting still at its default as an empty value, which the next run reads
        ' back as blank (a white Backcolor as none, the radio names as ""). A setting that has
        ' been set is saved as its value, so each one is set to itself first.
        Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
