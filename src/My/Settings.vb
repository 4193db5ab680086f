Namespace My

    ' Partial part of MySettings (Settings.Designer.vb): code run on the settings class's events.
    Partial Friend NotInheritable Class MySettings

        ' Mono's settings provider writes a setting that was never assigned as an empty value, so a
        ' default such as AIAE_AppCommentSeparator "//" or AIA_KeySort_1 "title" would read back as ""
        ' after a Save. Assigning every setting its own value before each save writes them all in full.
        ' After "Delete AIAE settings..." nothing is written back (window place, save on exit), so the
        ' restart reads the defaults.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            If IsDeleteSettings Then e.Cancel = True : Return
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

        ' Mono's Reset reads the saved values back instead of the defaults, and its Upgrade reloads
        ' the saved file. Each setting is set to its default and saved at once, as Reset does on Windows.
        Public Shadows Sub Reset()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = New Global.System.Configuration.SettingsPropertyValue(p).PropertyValue
            Next
            Save()
        End Sub

    End Class
End Namespace
