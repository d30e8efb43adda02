Namespace My
    ''' <summary>Mono 6.8 writes user.config values empty for settings never assigned, so the next start reads "" (e.g. Kod_default);
    ''' assigning each setting its own value before saving makes Mono write it.</summary>
    Partial Friend NotInheritable Class MySettings
        Private Sub SerializeAllOnSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
