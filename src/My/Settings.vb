Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Runs while Save is in progress, before the provider writes the values.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' Mono の設定プロバイダは既定値のままの設定を空で保存するため、保存前にすべての値を設定し直す
            For Each value As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                ' The PropertyValue setter marks each value dirty and no longer on its default, so
                ' the provider writes it.
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class
End Namespace
