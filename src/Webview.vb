' Hosts a CefSharp Chromium browser, Core, in a user control and mirrors each address Core reaches
' into a second browser, SubCore2, whose events then drive the surrounding window. Go sets the
' handlers, labels the selected tab with the address and loads it. Core's AddressChanged then
' calls ExecuteSubcore, which navigates SubCore2 to the same URL. SubCore2's Navigating and
' DocumentTitleChanged events update the tab text, form caption, secure flag, options bar, history
' and connection-error panel. Window updates go through a WinSkin cast from the parent form's
' first control, and page state is shared with other forms through My.Settings.
Imports CefSharp

Public Class Webview
    Dim Title As String
    Dim url As String
    Dim sets As Boolean
    ''' <summary>
    ''' Starts False and is read only by SetBookmarkNow; while it is True, no bookmark is recorded.
    ''' </summary>
    Private PrivateNav As Boolean = False
    Dim bset As New BrowserSettings
    ''' <summary>
    ''' A single panel instance reused for every failure. DocumentTitleChanged adds it to this
    ''' control, and Go tries to remove it from the selected tab page before each load.
    ''' </summary>
    Dim conerror As New Conerror_ctrl
    'For Windows Forms applications:
    Public WithEvents Core As New CefSharp.WinForms.ChromiumWebBrowser("")

    ''' <summary>
    ''' Shows DimBck and the ErrorHandler form, then sets the form's label. DocumentTitleChanged
    ''' calls it when SubCore2's title looks like a failed navigation.
    ''' </summary>
    Public Function DeclareConFailure()
        DimBck.Show()
        My.Forms.ErrorHandler.Show()
        My.Forms.ErrorHandler.lblError.Text = "connecting to this page, check your internet connection or whether you are connected to a network."
    End Function
    Public Function Go(Address As String)
        Try
            ' Any exception here is swallowed so the load still proceeds, for example when there
            ' is no parent form yet or its first control is not a WinSkin.
            CType(ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Controls.Remove(conerror)
        Catch ex As Exception
        End Try
        ' The handlers are replaced with new instances on every call to Go.
        Core.LifeSpanHandler = New LifeSpanHandler

        Core.MenuHandler = New MenuHandler()
        ' This cast is not guarded, so Go throws when no WinSkin is found. The tab shows the raw
        ' address until SubCore2's title change replaces it.
        CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text = Address
        Win.minim()
        Core.Load(Address)

    End Function

    Public Function SetBookmarkNow()
        If PrivateNav Then


        Else
            My.Settings.BookmarkLog.Add(SubCore2.DocumentTitle & " - " & Core.Address)
        End If
    End Function
    ''' <summary>
    ''' Runs on every Core address change. When OpenFile is False, it navigates SubCore2 to Core's
    ''' address with script error dialogs suppressed, and SubCore2's events then do the title and
    ''' history work.
    ''' </summary>
    Public Function ExecuteSubcore()
        Core.DownloadHandler = New CefSharpDownloads.DownloadHandler
        url = Core.Address
        If My.Settings.OpenFile Then

        Else
            SubCore2.ScriptErrorsSuppressed = True
            SubCore2.Navigate(url)
            My.Settings.OpenFile = False
        End If

    End Function
    ' The engine raises its events on its own thread; each handler hands itself to the UI thread.
    Private Sub Core_AddressChanged(sender As Object, e As CefSharp.AddressChangedEventArgs) Handles Core.AddressChanged
        If InvokeRequired Then BeginInvoke(Sub() Core_AddressChanged(sender, e)) : Return
        ExecuteSubcore()

        Try
            ' OptionsBar closes on each address change and is shown again by DocumentTitleChanged;
            ' any exception raised here is ignored.
            OptionsBar.TerminateForm()

        Catch ex As Exception

        End Try
    End Sub


    Private Sub Core_FrameLoadStart(sender As Object, e As CefSharp.FrameLoadStartEventArgs) Handles Core.FrameLoadStart
        If InvokeRequired Then BeginInvoke(Sub() Core_FrameLoadStart(sender, e)) : Return
        Try
            ' This fires once per frame, so LoadInProg can run several times for a single page.
            CType(Me.ParentForm.Controls(0), WinSkin).LoadInProg()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Core_LoadError(sender As Object, e As CefSharp.LoadErrorEventArgs) Handles Core.LoadError

    End Sub

    Private Sub Core_LoadingStateChanged(sender As Object, e As LoadingStateChangedEventArgs) Handles Core.LoadingStateChanged
        If InvokeRequired Then BeginInvoke(Sub() Core_LoadingStateChanged(sender, e)) : Return
        ' IsLoading is read from the control rather than from the event args. ProgBar.Start runs
        ' once loading has finished.
        If Core.IsLoading Then
            CType(Me.ParentForm.Controls(0), WinSkin).LoadInProg()

        Else
            Try

                CType(Me.ParentForm.Controls(0), WinSkin).ProgBar.Start()

            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Maps each brs_ flag in My.Settings to Enabled when True and Disabled when False. The first
    ''' exception skips the remaining assignments and shows a critical message.
    ''' </summary>
    Public Function Loadsettings()
        Try
            Core.BrowserSettings.FileAccessFromFileUrls = CefState.Default
            Core.BrowserSettings.LocalStorage = CefState.Default


            If My.Settings.brs_plugins Then

                Core.BrowserSettings.Plugins = CefState.Enabled
            Else

                Core.BrowserSettings.Plugins = CefState.Disabled


            End If

            If My.Settings.brs_javascript Then

                Core.BrowserSettings.Javascript = CefState.Enabled


            Else


                Core.BrowserSettings.Javascript = CefState.Disabled
            End If
            If My.Settings.brs_blockpopups Then


            Else

            End If
            If My.Settings.brs_webgl Then

                Core.BrowserSettings.WebGl = CefState.Enabled
            Else

                Core.BrowserSettings.WebGl = CefState.Disabled
            End If


            If My.Settings.brs_websecurity Then


                Core.BrowserSettings.WebSecurity = CefState.Enabled

            Else


                Core.BrowserSettings.WebSecurity = CefState.Disabled
            End If
        Catch ex As Exception
            MsgBox("Error while configuring your settings, your settings may revert to the default settings. Restart the browser to stop this from happening", MsgBoxStyle.Critical)
        End Try



    End Function


    ''' <summary>
    ''' Core exists from construction but joins the control tree only here, docked to fill the
    ''' control.
    ''' </summary>
    Private Sub Webview_Load(sender As Object, e As EventArgs) Handles Me.Load
        Core.Dock = DockStyle.Fill
        Me.Controls.Add(Core)
    End Sub

    Private Sub SubCore2_DocumentTitleChanged(sender As Object, e As EventArgs) Handles SubCore2.DocumentTitleChanged
        Try
            CType(Me.ParentForm.Controls(0), WinSkin).SecLoadFalse()

        Catch Ex As Exception

        End Try


        ' The tab text was set to the address by Go, so an address containing ".txt" or ".pdf"
        ' keeps the address as the caption. Other pages get their title as the caption, plus the
        ' https flag, the options bar and an optional update check. Because Or evaluates both
        ' sides and Contains matches any substring, "a.pdf.html" also matches.
        If CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text.Contains(".txt") Or CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text.Contains(".pdf") Then
            CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text = Core.Address
            Me.ParentForm.Text = Core.Address
        Else
            My.Settings.currentpagetitle = SubCore2.DocumentTitle
            Me.ParentForm.Text = SubCore2.DocumentTitle
            CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text = SubCore2.DocumentTitle
            ' The secure flag comes only from the mirrored URL's scheme being https.
            If SubCore2.Url.Scheme = Uri.UriSchemeHttps Then
                My.Settings.CurrentPageIsSafe = True
            Else
                My.Settings.CurrentPageIsSafe = False
            End If
            OptionsBar.ct = SubCore2.DocumentTitle

            OptionsBar.Show()
            ' The update check runs on every title change of a non-file page. A failure shows a
            ' message instead of propagating.
            If My.Settings.AutoUpdate Then
                Try
                    Win.CHECKUPDATE()
                Catch ex As Exception
                    MsgBox("We`ve experienced a critical error updating", MsgBoxStyle.Critical)
                End Try
            End If

        End If
        Try


            My.Settings.currentwebpage = Core.Address
        Catch ex As Exception

        End Try
        ' A failure is detected only from title substrings. On a match, this shows the error form,
        ' renames the tab, and overlays conerror at the full height of this control.
        If SubCore2.DocumentTitle.Contains("be displayed") Or SubCore2.DocumentTitle.Contains("Navigation Canceled") Then
            DeclareConFailure()
            CType(Me.ParentForm.Controls(0), WinSkin).XtraTabControl1.SelectedTabPage.Text = "Can`t connect to the page right now"
            conerror.Dock = DockStyle.Bottom
            conerror.Height = Me.Height
            Me.Controls.Add(conerror)
            My.Settings.currentwebpage = Core.Address

            OptionsBar.ct = "Can`t connect to the page right now"
        End If
        If My.Settings.savepagedata Then
            ' The date is the day, month and year joined by backslashes without zero padding,
            ' followed by four spaces and the title. Each save adds one item to HDate and one to
            ' HistoryLog, so the two lists stay in step.
            My.Settings.HDate.Add(Today.Date.Day.ToString & "\" & Today.Date.Month.ToString & "\" & Today.Date.Year.ToString & "    " & SubCore2.DocumentTitle)
            My.Settings.HistoryLog.Add(Core.Address)
            My.Settings.Save()
        End If
    End Sub

    Private Sub SubCore2_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles SubCore2.Navigated



    End Sub

    ''' <summary>
    ''' Runs before SubCore2 navigates. It calls SecLoad, which DocumentTitleChanged later ends with
    ''' SecLoadFalse.
    ''' </summary>
    Private Sub SubCore2_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles SubCore2.Navigating

        Win.Activate()
        Try
            CType(Me.ParentForm.Controls(0), WinSkin).SecLoad()

        Catch Ex As Exception

        End Try
    End Sub

    Private Sub Webview_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Throws and is ignored when no parent form exists yet.
            conerror.Height = Me.ParentForm.Height
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Captures the entire primary screen from its top-left corner, not only this control. The
    ''' resulting bitmap is shown in a new Paint form and is not disposed here.
    ''' </summary>
    Public Function ToBitmap()
        Try
            Dim b As New Bitmap(Screen.PrimaryScreen.Bounds.Width,
                                Screen.PrimaryScreen.Bounds.Height)
            Dim g As Graphics = Graphics.FromImage(b)
            g.CopyFromScreen(0, 0, 0, 0, b.Size)
            g.Dispose()
            Dim P As New Paint
            P.Show()
            P.PictureBox1.Image = b
        Catch ex As Exception

        End Try

    End Function
End Class
