Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves a setting that still holds its default value as an
        ' empty value, which reads back as "" on the next start. Setting each value again
        ' before the save makes it written as it is.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class
End Namespace
