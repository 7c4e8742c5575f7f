Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a setting that still holds its default as an empty value,
        ' which reads back as "" in place of the default. Assigning each value before the save
        ' writes it as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
