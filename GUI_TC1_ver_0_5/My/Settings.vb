Namespace My

    'This class allows you to handle specific events on the settings class:
    ' The SettingsSaving event is raised before the setting values are saved.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's settings provider writes a value only once it has been assigned (an untouched
        ''' default is written empty, a collection changed in place is lost), so every value is
        ''' assigned again before it is saved.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

        ''' <summary>
        ''' Saves one at a time: the unit changes save from several threads at once, and Mono's
        ''' settings file then refuses the second writer.
        ''' </summary>
        Public Overrides Sub Save()
            SyncLock Me
                MyBase.Save()
            End SyncLock
        End Sub
    End Class
End Namespace
