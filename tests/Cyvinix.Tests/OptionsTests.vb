Imports Cyvinix
Imports CefSharp

Public Class OptionsTests
    <Fact>
    Public Sub OptionsBarShowsAndSavesSettings()
        UI.Run(Sub()
                   Using site As New Site
                       Settings.brs_blockpopups = False
                       Dim skin = OpenWin()
                       Go(skin, site.AddText("a.txt", "page A"))
                       MenuCommand(skin, "Options")
                       Dim bar = OpenForm(Of SideBar)()
                       ' The side bar is expected to slide out to width 346, after which Button5
                       ' shows the App_Options page in its Frame.
                       Assert.True(UI.WaitFor(Function() bar.Width = 346))
                       bar.Button5.PerformClick()
                       Assert.Equal("Options", bar.Label1.Text)
                       Dim options = CType(bar.Frame.Controls(0), App_Options)
                       Assert.False(options.brs_blockpopups.Checked)
                       ' Changing the check box and the path box writes straight through to
                       ' Settings, with no separate save step.
                       options.brs_blockpopups.Checked = True
                       options.Customdownloadpath.Text = "/tmp/saved-here"
                       Assert.True(Settings.brs_blockpopups)
                       Assert.Equal("/tmp/saved-here", Settings.Customdownloadpath)
                       ' A second press on Button5 closes the bar and disposes it.
                       bar.Button5.PerformClick()
                       Assert.True(bar.IsDisposed)
                       ' The path is emptied again so the typed folder does not carry over to
                       ' later tests.
                       Settings.Customdownloadpath = ""
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NewTabTakesBrowserSettings()
        UI.Run(Sub()
                   ' Settings are assigned before OpenWin because a tab takes them when it is
                   ' created; each True or False is expected as CefState.Enabled or Disabled.
                   Settings.brs_javascript = False
                   Settings.brs_plugins = True
                   Settings.brs_webgl = False
                   Settings.brs_websecurity = True
                   Dim browser = View(OpenWin()).Core.BrowserSettings
                   Assert.Equal(CefState.Disabled, browser.Javascript)
                   Assert.Equal(CefState.Enabled, browser.Plugins)
                   Assert.Equal(CefState.Disabled, browser.WebGl)
                   Assert.Equal(CefState.Enabled, browser.WebSecurity)
                   ' Options with no matching setting are expected to stay at CefState.Default.
                   Assert.Equal(CefState.Default, browser.FileAccessFromFileUrls)
                   Assert.Equal(CefState.Default, browser.LocalStorage)
                   ' JavaScript and WebGL are switched back on so later windows, such as the popup
                   ' test's script, run with them enabled.
                   Settings.brs_javascript = True
                   Settings.brs_webgl = True
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckRunsOnce()
        UI.Run(Sub()
                   Dim w = CType(OpenWin().ParentForm, Win)
                   ' The flag is set so the first call runs the check; it must be cleared once the
                   ' worker finishes, and a second call, with the flag already False, must leave
                   ' it False.
                   Settings.checkupdate = True
                   w.CHECKUPDATE()
                   Assert.True(UI.WaitFor(Function() Not w.BackgroundWorker1.IsBusy, 30000))
                   Assert.False(Settings.checkupdate)
                   w.CHECKUPDATE()
                   Assert.True(UI.WaitFor(Function() Not w.BackgroundWorker1.IsBusy))
                   Assert.False(Settings.checkupdate)
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateFetchesOnlyANewerProgram()
        UI.Run(Sub()
                   Using site As New Site
                       Dim program = {CByte(1), CByte(2), CByte(3)}
                       ' The version file holds a version on its first line and the program's path
                       ' on the same site on its second; 0.0.1 must fetch nothing, an unreachable
                       ' file must return False without throwing, and 99.0 must download Next.exe
                       ' into the base directory.
                       site.Add("files/Next.exe", "application/octet-stream", program)
                       Dim target = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Next.exe")
                       ' Any leftover Next.exe is removed so an earlier run cannot satisfy the
                       ' file checks.
                       File.Delete(target)
                       Dim updater As New AutoUpdate.AutoUpdate
                       Assert.False(updater.AutoUpdate("", site.AddText("old.txt", "0.0.1" & vbLf & "files/Next.exe")))
                       Assert.False(File.Exists(target))
                       Assert.False(updater.AutoUpdate("", "http://127.0.0.1:1/latest.txt"))
                       Assert.True(updater.AutoUpdate("", site.AddText("new.txt", "99.0" & vbLf & "files/Next.exe")))
                       Assert.Equal(program, File.ReadAllBytes(target))
                       File.Delete(target)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionErrorPageRetriesItsAddress()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.txt", "page A")
                       ' currentwebpage is set before the control is made because its Label3 shows
                       ' that address once loaded; the short pump lets the load run.
                       Settings.currentwebpage = a
                       Dim skin = OpenWin()
                       Dim page As New Conerror_ctrl
                       View(skin).Controls.Add(page)
                       UI.Pump(50)
                       Assert.Equal(a, page.Label3.Text)
                       ' Clicking the dots must do nothing harmful; clicking the address hides the
                       ' error page and sends the browser back to that address.
                       Raise(page.Ritawidinterface1, "OnClick", EventArgs.Empty)
                       Raise(page.Label3, "OnClick", EventArgs.Empty)
                       Assert.False(page.Visible)
                       Assert.Equal(a, Settings.OMNIBOXADDRESS)
                       WaitLoaded(skin)
                       Assert.Equal("page A", PageText(skin))
                   End Using
               End Sub)
    End Sub
End Class
