Namespace My

    Partial Public NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes a setting that was never assigned as an empty value, which the next start
        ''' cannot read back. Assigning each value once before saving makes it write the value.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Einstellung As System.Configuration.SettingsProperty In Properties
                Me(Einstellung.Name) = Me(Einstellung.Name)
            Next
        End Sub

    End Class

End Namespace
