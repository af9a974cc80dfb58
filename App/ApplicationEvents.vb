Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Mono's settings provider saves a setting that still holds its default value as empty,
        ''' so each setting is given its own value before MySettings' AutoSaveSettings, added
        ''' later to this event, saves them.
        ''' </summary>
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            For Each value As Configuration.SettingsPropertyValue In My.Settings.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

    End Class

End Namespace
