Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a setting that was never read as an empty value, which a
        ''' Boolean setting cannot be read back from. Each one is read before the save, so that its
        ''' value is written.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each objProperty As System.Configuration.SettingsProperty In Me.Properties
                Dim objValue As Object = Me(objProperty.Name)
            Next
        End Sub

    End Class

End Namespace
