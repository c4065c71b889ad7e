Namespace My
    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider saves each value that was never set in this run as empty text, and
        ' Reload then reads that back. Setting every user-scoped value to itself before saving keeps
        ' them; the application-scoped ones come from the host's configuration.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each Wert As System.Configuration.SettingsPropertyValue In PropertyValues
                If Wert.Property.Attributes.Contains(GetType(System.Configuration.UserScopedSettingAttribute)) Then
                    Wert.PropertyValue = Wert.PropertyValue
                End If
            Next
        End Sub
    End Class
End Namespace
