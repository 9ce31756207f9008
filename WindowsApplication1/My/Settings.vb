Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Mono writes a setting that was never assigned as blank; giving each its own value first keeps it.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
