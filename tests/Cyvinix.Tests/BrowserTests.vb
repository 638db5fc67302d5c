Imports Cyvinix

''' <summary>
''' Each test runs its body through UI.Run and opens a fresh window with OpenWin; pages are served
''' by a Site, and tests that depend on a Settings value assign it themselves rather than rely on a
''' default.
''' </summary>
Public Class BrowserTests
    <Fact>
    Public Sub StartShowsAddressBarAndFirstTab()
        UI.Run(Sub()
                   Dim skin = OpenWin()
                   Assert.Equal(40, skin.T.Height)
                   Assert.Equal(1, skin.XtraTabControl1.TabCount)
                   Assert.IsType(Of Webview)(skin.XtraTabControl1.SelectedTabPage.Controls(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddressBarOpensPageInSelectedTab()
        UI.Run(Sub()
                   Using site As New Site
                       ' AddText returns the full address of the stored file, which is typed into
                       ' the address bar here and compared with stored addresses later.
                       Dim a = site.AddText("a.html", "<html><body><h1>First page</h1></body></html>")
                       Dim b = site.AddText("b.txt", "Second page")
                       Dim skin = OpenWin()
                       skin.Omnibox.Text = a
                       Raise(skin.Omnibox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                       ' The load strip must already show right after Enter, before the page
                       ' finishes; the later wait checks that it hides again, so both ends of the
                       ' loading indicator are covered.
                       Assert.True(skin.LoadStrip.Visible)
                       WaitLoaded(skin)
                       ' Entering an address records it in Settings.OMNIBOXADDRESS and also
                       ' becomes the caption of the selected tab.
                       Assert.Equal(a, Settings.OMNIBOXADDRESS)
                       Assert.Contains("First page", PageText(skin))
                       Assert.Equal(a, skin.XtraTabControl1.SelectedTabPage.Text)
                       Assert.True(UI.WaitFor(Function() Not skin.LoadStrip.Visible))

                       ' A second navigation stays in the same tab, so the tab count remains one
                       ' and the plain-text page replaces the HTML one.
                       Go(skin, b)
                       Assert.Equal(1, skin.XtraTabControl1.TabCount)
                       Assert.Equal("Second page", PageText(skin))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub UnansweredAddressLeavesProgramRunning()
        UI.Run(Sub()
                   Dim skin = OpenWin()
                   ' Nothing listens on port 1 of the loopback address; the window must survive
                   ' and show a "Could not load" page, and a missing file address must get the
                   ' same treatment.
                   Go(skin, "http://127.0.0.1:1/")
                   Assert.False(skin.IsDisposed)
                   Assert.Contains("Could not load", PageText(skin))
                   Go(skin, "file:///no/such/page.html")
                   Assert.Contains("Could not load", PageText(skin))
               End Sub)
    End Sub

    <Fact>
    Public Sub PageMenuMovesBackForwardAndReloads()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.txt", "page A")
                       Dim b = site.AddText("b.txt", "page B")
                       Dim skin = OpenWin()
                       ' Two navigations build a history of A then B, so Back must land on A and
                       ' Forward return to B.
                       Go(skin, a)
                       Go(skin, b)
                       MenuCommand(skin, "Back")
                       WaitLoaded(skin)
                       Assert.Equal(a, View(skin).Core.Address)
                       Assert.Equal("page A", PageText(skin))
                       MenuCommand(skin, "Forward")
                       WaitLoaded(skin)
                       Assert.Equal("page B", PageText(skin))
                       ' Adding b.txt again replaces what the same address serves, so the changed
                       ' text can only appear if Reload fetches the page again.
                       site.AddText("b.txt", "page B, changed")
                       MenuCommand(skin, "Reload")
                       WaitLoaded(skin)
                       Assert.Equal("page B, changed", PageText(skin))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PageMenuShowsSourceCopiesAndSnaps()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.html", "<html><body><p>Copy me</p></body></html>")
                       Dim skin = OpenWin()
                       Go(skin, a)
                       MenuCommand(skin, "View source")
                       ' The source view is taken to be the form opened last.
                       Dim source = Application.OpenForms.Cast(Of Form).Last()
                       Assert.Contains("<p>Copy me</p>", source.Controls(0).Text)

                       ' In this test the page view's first control is a TextBox holding the page;
                       ' "Copy me" is 7 characters, so the selection covers exactly that phrase
                       ' before Copy.
                       Dim box = CType(View(skin).Core.Controls(0), TextBox)
                       box.Select(box.Text.IndexOf("Copy me"), 7)
                       MenuCommand(skin, "Copy")
                       Assert.Equal("Copy me", Clipboard.GetText())
                       ' Paste and Print have no assertion; they only need to finish without
                       ' throwing.
                       MenuCommand(skin, "Paste")
                       MenuCommand(skin, "Print")

                       MenuCommand(skin, "Snapshot")
                       Dim snapshot = OpenForm(Of Paint)()
                       Assert.NotNull(snapshot.PictureBox1.Image)
                       ' The image matching the primary screen's width shows that the whole screen
                       ' was captured, not just the window.
                       Assert.Equal(Screen.PrimaryScreen.Bounds.Width, snapshot.PictureBox1.Image.Width)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SavePageWritesPageToPickedFile()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.html", "<html><body>Saved page</body></html>")
                       Dim target = Path.Combine(TempDir(), "saved.html")
                       Dim skin = OpenWin()
                       Go(skin, a)
                       ' The file dialog is answered as a user does: type the name, press Save.
                       Dim answer As New Windows.Forms.Timer With {.Interval = 300}
                       AddHandler answer.Tick, Sub()
                                                   ' The dialog is taken to be the first open form
                                                   ' whose type comes from an assembly whose name does
                                                   ' not start with "Cyvinix", so it is one the program
                                                   ' did not define; until it appears, each tick
                                                   ' returns and tries again.
                                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not f.GetType().Assembly.FullName.StartsWith("Cyvinix"))
                                                   If dialog Is Nothing Then Return
                                                   ' Stopping the timer before filling in the dialog
                                                   ' means it is answered only once, even if further
                                                   ' ticks arrive while the click is handled.
                                                   answer.Stop()
                                                   Dim all = Descendants(dialog).ToList()
                                                   ' The editable combo box (DropDown style) is the
                                                   ' file-name field; the full target path typed there
                                                   ' decides where the page is written.
                                                   all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = target
                                                   ' Captions can carry an & mnemonic marker, so it is
                                                   ' stripped before matching "Save".
                                                   all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                               End Sub
                       ' The timer starts before the menu command because the assertion straight
                       ' after the command reads the file, so the dialog has to be answered while
                       ' the command is still running.
                       answer.Start()
                       MenuCommand(skin, "Save page")
                       Assert.Equal("<html><body>Saved page</body></html>", File.ReadAllText(target))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Depth-first pre-order walk of the control tree: each child is yielded before its own
    ''' descendants. The starting control itself is never yielded, and a control with no children
    ''' yields nothing, which lets the dialog's nested fields be reached.
    ''' </summary>
    Private Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d In Descendants(child)
                Yield d
            Next
        Next
    End Function

    <Fact>
    Public Sub HistoryPanelOpensPickedAddressAndClears()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.txt", "page A")
                       Dim b = site.AddText("b.txt", "page B")
                       ' Both lists are cleared together because they pair by index: HDate holds
                       ' the captions shown in HistList and HistoryLog the address at the same
                       ' position.
                       Settings.HDate.Clear() : Settings.HistoryLog.Clear()
                       Settings.HDate.Add("1\1\2026    A") : Settings.HistoryLog.Add(a)
                       Settings.HDate.Add("2\1\2026    B") : Settings.HistoryLog.Add(b)
                       Dim skin = OpenWin()
                       Go(skin, a)
                       MenuCommand(skin, "History")
                       ' The History command is expected to open the panel to width 260, and
                       ' picking an entry closes it back to 0.
                       Assert.True(UI.WaitFor(Function() skin.RP.Width = 260))
                       Assert.Equal({"1\1\2026    A", "2\1\2026    B"}, skin.HistList.Items.Cast(Of String).ToArray())
                       ' Index 1 pairs with b, so clicking it must load page B rather than the
                       ' page A already shown.
                       skin.HistList.SelectedIndex = 1
                       Raise(skin.HistList, "OnClick", EventArgs.Empty)
                       WaitLoaded(skin)
                       Assert.Equal("page B", PageText(skin))
                       Assert.True(UI.WaitFor(Function() skin.RP.Width = 0))

                       ' Clear history must empty both paired lists.
                       MenuCommand(skin, "Clear history")
                       Assert.Empty(Settings.HDate)
                       Assert.Empty(Settings.HistoryLog)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PopupOpensNewTabUnlessBlocked()
        UI.Run(Sub()
                   Using site As New Site
                       site.AddText("target.txt", "popup target")
                       ' window.open is given a relative name, so the popup address is expected to
                       ' resolve against the site root, as the popuplink check spells out.
                       Dim opener = site.AddText("opener.html", "<html><script>window.open('target.txt')</script><body>opener</body></html>")
                       Settings.brs_blockpopups = True
                       Dim skin = OpenWin()
                       Go(skin, opener)
                       ' With blocking on, the script's window.open must leave the window at one
                       ' tab.
                       Assert.Equal(1, skin.XtraTabControl1.TabCount)

                       Settings.brs_blockpopups = False
                       Go(skin, opener)
                       WaitLoaded(skin)
                       ' With blocking off, the same page opens a second tab, selects it at index
                       ' 1 and loads the target there.
                       Assert.Equal(2, skin.XtraTabControl1.TabCount)
                       Assert.Equal(1, skin.XtraTabControl1.SelectedIndex)
                       Assert.Equal(site.Root & "target.txt", Settings.popuplink)
                       Assert.Equal("popup target", PageText(skin))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TabsStepAndPluckIntoNewWindow()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.txt", "page A")
                       ' popuplink is set first because oplink is expected to open that address in
                       ' a new tab.
                       Settings.popuplink = site.AddText("b.txt", "page B")
                       Dim skin = OpenWin()
                       Go(skin, a)
                       CType(skin.ParentForm, Win).oplink()
                       WaitLoaded(skin)
                       MenuCommand(skin, "Next tab")
                       Assert.Equal(1, skin.XtraTabControl1.SelectedIndex)
                       MenuCommand(skin, "Previous tab")
                       Assert.Equal(0, skin.XtraTabControl1.SelectedIndex)
                       ' Stepping back from the first tab stays at index 0 rather than wrapping to
                       ' the last tab.
                       MenuCommand(skin, "Previous tab")
                       Assert.Equal(0, skin.XtraTabControl1.SelectedIndex)

                       ' Plucking moves the selected tab, here page A at index 0, into a new Win
                       ' and leaves one tab; the new window is found by its pluck flag, and its
                       ' first control is its WinSkin.
                       MenuCommand(skin, "Pluck tab")
                       Assert.Equal(1, skin.XtraTabControl1.TabCount)
                       Dim plucked = Application.OpenForms.OfType(Of Win).First(Function(w) w.pluck)
                       Dim other = CType(plucked.Controls(0), WinSkin)
                       Assert.True(UI.WaitFor(Function() View(other).Core.Address = a AndAlso Not View(other).Core.IsLoading))
                       Assert.Equal("page A", PageText(other))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkAddsTitleAndAddress()
        UI.Run(Sub()
                   Using site As New Site
                       Dim a = site.AddText("a.txt", "page A")
                       Dim skin = OpenWin()
                       Go(skin, a)
                       ' The count is taken first so the check holds whatever bookmarks already
                       ' exist; the new entry is appended at that index and reads the page title,
                       ' " - ", then the address.
                       Dim before = Settings.BookmarkLog.Count
                       MenuCommand(skin, "Bookmark")
                       Assert.Equal(before + 1, Settings.BookmarkLog.Count)
                       Assert.Equal(View(skin).SubCore2.DocumentTitle & " - " & a, Settings.BookmarkLog(before))
                       ' Saving and reloading checks that the bookmark survives a round trip
                       ' through stored settings.
                       Settings.Save()
                       Settings.Reload()
                       Assert.Equal(before + 1, Settings.BookmarkLog.Count)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionFailureShowsErrorOverDimmedScreen()
        UI.Run(Sub()
                   Dim skin = OpenWin()
                   ' A declared connection failure is expected to show an ErrorHandler, whose
                   ' message starts with "connecting to this page", over a visible DimBck; closing
                   ' the error must remove the dimming form too.
                   View(skin).DeclareConFailure()
                   Dim err = OpenForm(Of ErrorHandler)()
                   Assert.True(err.Visible)
                   Assert.StartsWith("connecting to this page", err.lblError.Text)
                   Assert.True(OpenForm(Of DimBck)().Visible)
                   err.Close()
                   Assert.Null(OpenForm(Of DimBck)())
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowKeepsTitleAndSavesStateOnClose()
        UI.Run(Sub()
                   Dim skin = OpenWin()
                   Dim w = CType(skin.ParentForm, Win)
                   ' Clearing the title is expected to put "Cyvinix" back.
                   w.Text = ""
                   Assert.Equal("Cyvinix", w.Text)
                   ' Maximised is forced to True so the check after Close can only pass if closing
                   ' writes back the window's real, non-maximised state.
                   Settings.Maximised = True
                   w.Close()
                   Assert.False(Settings.Maximised)
               End Sub)
    End Sub

    <Fact>
    Public Sub AskRitaOpensRitaWindow()
        UI.Run(Sub()
                   Dim skin = OpenWin()
                   ' Askrita is expected to show a Main_f window whose first control is a Skin.
                   CType(skin.ParentForm, Win).Askrita()
                   Dim rita = OpenForm(Of Main_f)()
                   Assert.True(rita.Visible)
                   Assert.IsType(Of Skin)(rita.Controls(0))
               End Sub)
    End Sub
End Class
