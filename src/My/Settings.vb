Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's provider saves an empty value for every setting never assigned, so each takes its own value first.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
