''' <summary>
''' SideBar's Options page. Each box is named after the setting it shows and saves.
''' </summary>
Public Class App_Options
    ''' <summary>
    ''' Setting Checked and Text here raises the Changed handler below, because the Handles wiring
    ''' is already live, so opening the page writes each value back and saves the settings again.
    ''' </summary>
    Private Sub App_Options_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each c In Controls.OfType(Of CheckBox)()
            ' The box's name is the settings key, so every check box on the form must be named
            ' after a Boolean setting.
            c.Checked = My.Settings(c.Name)
        Next
        Customdownloadpath.Text = My.Settings.Customdownloadpath
    End Sub

    Private Sub Changed(sender As Object, e As EventArgs) Handles brs_javascript.CheckedChanged, brs_plugins.CheckedChanged,
            brs_webgl.CheckedChanged, brs_websecurity.CheckedChanged, brs_blockpopups.CheckedChanged,
            savepagedata.CheckedChanged, AutoUpdate.CheckedChanged, Customdownloadpath.TextChanged
        If TypeOf sender Is CheckBox Then
            ' sender is typed Object, so Name and Checked are resolved late, at run time.
            My.Settings(sender.Name) = sender.Checked
        Else
            My.Settings(sender.Name) = sender.Text
        End If
        ' The settings are saved on every change, so each keystroke in the path box saves them.
        My.Settings.Save()
    End Sub
End Class
