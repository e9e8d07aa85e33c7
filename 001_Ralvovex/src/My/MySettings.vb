' Hooks the settings SettingsLoaded event with a handler that does nothing.
Namespace My

    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsLoaded(sender As Object, e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded

        End Sub

    End Class

End Namespace
