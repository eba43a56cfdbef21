Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono writes every setting that was never assigned in this session as an empty value, and
        ''' a String then reads back as "" (an unchosen command's "-1" is lost). Each setting is
        ''' assigned its own value before the save, so all of them are written as they are.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each prpSetting As System.Configuration.SettingsProperty In Me.Properties
                Me(prpSetting.Name) = Me(prpSetting.Name)
            Next
        End Sub
    End Class
End Namespace
