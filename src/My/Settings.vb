Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a setting that was never assigned as an empty value, which
        ''' a Boolean setting cannot be read back from. Each one is assigned its own value (its
        ''' default where it was never set) before the save, so that the value is written.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each objProperty As System.Configuration.SettingsProperty In Me.Properties
                Me(objProperty.Name) = Me(objProperty.Name)
            Next
        End Sub

    End Class

End Namespace
