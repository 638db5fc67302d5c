Namespace My

    'This class allows you to handle specific events on the settings class:
    ' The SettingChanging event is raised before a setting's value is changed.
    ' The PropertyChanged event is raised after a setting's value is changed.
    ' The SettingsLoaded event is raised after the setting values are loaded.
    ' The SettingsSaving event is raised before the setting values are saved.
    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' A list still holding its default is written only when assigned, not when items are added in place.
            HistoryLog = HistoryLog
            HDate = HDate
            BookmarkLog = BookmarkLog
            DownloadLocation = DownloadLocation
            DownloadName = DownloadName
        End Sub

    End Class

End Namespace
