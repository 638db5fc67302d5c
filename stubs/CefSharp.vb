' Stand-in for CefSharp and CefSharp.WinForms (the Chromium renderer, not served here): a
' ChromiumWebBrowser control that fetches http, https and file addresses off the UI thread and
' shows each page as plain text in a read-only TextBox, handing non-pages to the download handler.
' Only the members Cyvinix calls.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace CefSharp

    Public Enum CefState
        [Default]
        Enabled
        Disabled
    End Enum

    Public Class BrowserSettings
        ''' <summary>
        ''' Nothing in this stub reads these settings, so JavaScript, plugins, WebGL and web
        ''' security stay as they are; CefSharp applies them when the browser is created.
        ''' </summary>
        Public Property Plugins As CefState = CefState.Default
        Public Property Javascript As CefState = CefState.Default
        Public Property WebGl As CefState = CefState.Default
        Public Property WebSecurity As CefState = CefState.Default
        Public Property FileAccessFromFileUrls As CefState = CefState.Default
        Public Property LocalStorage As CefState = CefState.Default
    End Class

    Public Interface IBrowser
    End Interface

    Public Interface IBeforeDownloadCallback
    End Interface

    Public Interface IDownloadItemCallback
    End Interface

    Public Class DownloadItem
        Public Property Url As String
        Public Property SuggestedFileName As String
        ''' <summary>-1 when the server sends no length.</summary>
        Public Property TotalBytes As Long = -1
    End Class

    Public Interface IDownloadHandler
        Sub OnBeforeDownload(browser As IBrowser, downloadItem As DownloadItem, callback As IBeforeDownloadCallback)
        ''' <summary>
        ''' This stub never calls OnDownloadUpdated and never performs the download; CefSharp calls
        ''' it repeatedly as a download progresses.
        ''' </summary>
        Sub OnDownloadUpdated(browser As IBrowser, downloadItem As DownloadItem, callback As IDownloadItemCallback)
    End Interface

    Public Interface IWebBrowser
        ReadOnly Property Address As String
    End Interface

    Public Interface ILifeSpanHandler
        ''' <summary>True when the handler took the popup (no window is opened either way here).</summary>
        Function OnBeforePopup(browserControl As IWebBrowser, targetUrl As String) As Boolean
    End Interface

    Public Interface IMenuModel
        Sub Clear()
        ''' <summary>
        ''' In CefSharp the command id is a CefMenuCommand value, not an Integer.
        ''' </summary>
        Function AddItem(commandId As Integer, label As String) As Boolean
        Function AddSeparator() As Boolean
        ReadOnly Property Count As Integer
        Function GetCommandIdAt(index As Integer) As Integer
        Function GetLabelAt(index As Integer) As String
    End Interface

    ''' <summary>A plain list of menu entries; a separator has command id -1 and label "".</summary>
    Public Class MenuModel
        Implements IMenuModel

        Private ReadOnly ids As New List(Of Integer)
        Private ReadOnly labels As New List(Of String)

        Public Sub Clear() Implements IMenuModel.Clear
            ids.Clear()
            labels.Clear()
        End Sub

        Public Function AddItem(commandId As Integer, label As String) As Boolean Implements IMenuModel.AddItem
            ids.Add(commandId)
            labels.Add(If(label, ""))
            Return True
        End Function

        Public Function AddSeparator() As Boolean Implements IMenuModel.AddSeparator
            Return AddItem(-1, "")
        End Function

        Public ReadOnly Property Count As Integer Implements IMenuModel.Count
            Get
                Return ids.Count
            End Get
        End Property

        Public Function GetCommandIdAt(index As Integer) As Integer Implements IMenuModel.GetCommandIdAt
            Return ids(index)
        End Function

        Public Function GetLabelAt(index As Integer) As String Implements IMenuModel.GetLabelAt
            Return labels(index)
        End Function
    End Class

    Public Interface IContextMenuHandler
        Sub OnBeforeContextMenu(browserControl As IWebBrowser, model As IMenuModel)
        Function OnContextMenuCommand(browserControl As IWebBrowser, commandId As Integer) As Boolean
    End Interface

    Public Class AddressChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Address As String
        Public Sub New(address As String)
            Me.Address = address
        End Sub
    End Class

    Public Class FrameLoadStartEventArgs
        Inherits EventArgs
        Public ReadOnly Property Url As String
        Public Sub New(url As String)
            Me.Url = url
        End Sub
    End Class

    Public Class LoadingStateChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsLoading As Boolean
        Public ReadOnly Property CanGoBack As Boolean
        Public ReadOnly Property CanGoForward As Boolean
        Public Sub New(isLoading As Boolean, canGoBack As Boolean, canGoForward As Boolean)
            Me.IsLoading = isLoading
            Me.CanGoBack = canGoBack
            Me.CanGoForward = canGoForward
        End Sub
    End Class

    Public Class LoadErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Property FailedUrl As String
        Public ReadOnly Property ErrorText As String
        Public Sub New(failedUrl As String, errorText As String)
            Me.FailedUrl = failedUrl
            Me.ErrorText = errorText
        End Sub
    End Class

End Namespace

Namespace CefSharp.WinForms

    Public Class ChromiumWebBrowser
        Inherits Control
        Implements Global.CefSharp.IWebBrowser

        ' What a fetch brought back: a page (Source set), a download (Download set) or a failure.
        Private Class FetchResult
            Public Source As String
            Public IsHtml As Boolean
            Public Download As Global.CefSharp.DownloadItem
            Public ErrorText As String
        End Class

        Private ReadOnly view As New TextBox()
        Private ReadOnly history As New List(Of String)
        Private historyIndex As Integer = -1
        Private loadId As Integer
        Private lastSource As String = ""
        Private ReadOnly menuStrip As New ContextMenuStrip()

        Public Event AddressChanged As EventHandler(Of Global.CefSharp.AddressChangedEventArgs)
        Public Event FrameLoadStart As EventHandler(Of Global.CefSharp.FrameLoadStartEventArgs)
        Public Event LoadingStateChanged As EventHandler(Of Global.CefSharp.LoadingStateChangedEventArgs)
        Public Event LoadError As EventHandler(Of Global.CefSharp.LoadErrorEventArgs)

        Public ReadOnly Property Address As String = "" Implements Global.CefSharp.IWebBrowser.Address
        Public ReadOnly Property IsLoading As Boolean
        Public Property BrowserSettings As Global.CefSharp.BrowserSettings = New Global.CefSharp.BrowserSettings()
        Public Property DownloadHandler As Global.CefSharp.IDownloadHandler
        Public Property LifeSpanHandler As Global.CefSharp.ILifeSpanHandler
        Public Property MenuHandler As Global.CefSharp.IContextMenuHandler

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return historyIndex > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return historyIndex >= 0 AndAlso historyIndex < history.Count - 1
            End Get
        End Property

        Public Sub New(address As String)
            view.ReadOnly = True
            view.Multiline = True
            view.ScrollBars = ScrollBars.Both
            view.WordWrap = True
            view.Dock = DockStyle.Fill
            view.BackColor = Color.White
            view.ContextMenu = Nothing
            view.ContextMenuStrip = menuStrip
            AddHandler menuStrip.Opening, AddressOf Menu_Opening
            Controls.Add(view)
            If Not String.IsNullOrEmpty(address) Then Load(address)
        End Sub

        Public Sub Load(url As String)
            If historyIndex < history.Count - 1 Then history.RemoveRange(historyIndex + 1, history.Count - historyIndex - 1)
            history.Add(url)
            historyIndex = history.Count - 1
            Navigate(url)
        End Sub

        Public Sub Back()
            If Not CanGoBack Then Return
            historyIndex -= 1
            Navigate(history(historyIndex))
        End Sub

        Public Sub Forward()
            If Not CanGoForward Then Return
            historyIndex += 1
            Navigate(history(historyIndex))
        End Sub

        Public Sub Reload()
            If Address <> "" Then Navigate(Address)
        End Sub

        ' Starts a load without touching the back/forward list.
        Private Sub Navigate(url As String)
            url = If(url, "")
            loadId += 1
            Dim id As Integer = loadId
            _Address = url
            _IsLoading = True
            ' These three events fire synchronously on the thread that called Load, before any
            ' fetch starts. CefSharp raises them on its own CEF threads, so handlers there must
            ' marshal back to the UI thread.
            RaiseEvent AddressChanged(Me, New Global.CefSharp.AddressChangedEventArgs(url))
            RaiseEvent FrameLoadStart(Me, New Global.CefSharp.FrameLoadStartEventArgs(url))
            RaiseEvent LoadingStateChanged(Me, New Global.CefSharp.LoadingStateChangedEventArgs(True, CanGoBack, CanGoForward))
            Dim ctx As SynchronizationContext = SynchronizationContext.Current
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim r As FetchResult = Fetch(url)
                    Dim done As SendOrPostCallback = Sub(o) Finish(id, url, r)
                    If ctx IsNot Nothing Then ctx.Post(done, Nothing) Else done(Nothing)
                End Sub)
        End Sub

        ' Runs on the thread that called Load (or the worker when there was no context there).
        Private Sub Finish(id As Integer, url As String, r As FetchResult)
            If id <> loadId OrElse IsDisposed Then Return ' a newer load took over
            If r.ErrorText IsNot Nothing Then
                view.Text = "Could not load " & url & vbCrLf & vbCrLf & r.ErrorText
                RaiseEvent LoadError(Me, New Global.CefSharp.LoadErrorEventArgs(url, r.ErrorText))
            ElseIf r.Download IsNot Nothing Then
                ' Browser and callback are passed as Nothing here. In CefSharp both are real
                ' objects, and the download goes ahead only when callback.Continue is called.
                If DownloadHandler IsNot Nothing Then DownloadHandler.OnBeforeDownload(Nothing, r.Download, Nothing)
            Else
                lastSource = r.Source
                view.Text = If(r.IsHtml, HtmlToText(r.Source), NormaliseLines(r.Source))
                If r.IsHtml Then
                    ' Popups come from a text scan of the source for window.open with a quoted
                    ' literal, run on every load. The return value is ignored. CefSharp asks only
                    ' when the page's script actually opens a window.
                    For Each m As Match In Regex.Matches(r.Source, "window\.open\(\s*(['""])(.*?)\1")
                        Dim target As Uri = Nothing
                        If LifeSpanHandler IsNot Nothing AndAlso Uri.TryCreate(New Uri(url), m.Groups(2).Value, target) Then
                            LifeSpanHandler.OnBeforePopup(Me, target.AbsoluteUri)
                        End If
                    Next
                End If
            End If
            _IsLoading = False
            RaiseEvent LoadingStateChanged(Me, New Global.CefSharp.LoadingStateChangedEventArgs(False, CanGoBack, CanGoForward))
        End Sub

        ' Worker thread: fetches the address; never touches the control.
        Private Shared Function Fetch(url As String) As FetchResult
            Dim r As New FetchResult()
            Try
                Dim u As Uri = Nothing
                If Not Uri.TryCreate(url, UriKind.Absolute, u) Then Throw New ArgumentException("Invalid address: " & url)
                If u.IsFile Then
                    Dim path As String = u.LocalPath
                    If Not File.Exists(path) Then Throw New FileNotFoundException("File not found: " & path)
                    Dim ext As String = IO.Path.GetExtension(path).ToLowerInvariant()
                    If ext = ".htm" OrElse ext = ".html" OrElse ext = ".txt" Then
                        r.Source = File.ReadAllText(path)
                        r.IsHtml = ext <> ".txt"
                    Else
                        r.Download = New Global.CefSharp.DownloadItem With {.Url = url, .SuggestedFileName = IO.Path.GetFileName(path), .TotalBytes = New FileInfo(path).Length}
                    End If
                ElseIf u.Scheme = Uri.UriSchemeHttp OrElse u.Scheme = Uri.UriSchemeHttps Then
                    Dim req = CType(WebRequest.Create(u), HttpWebRequest)
                    req.UserAgent = "Mozilla/5.0 (Cyvinix)"
                    req.Timeout = 30000
                    Using resp = CType(req.GetResponse(), HttpWebResponse)
                        Dim contentType As String = If(resp.ContentType, "")
                        Dim media As String = contentType.Split(";"c)(0).Trim().ToLowerInvariant()
                        Dim disposition As String = If(resp.Headers("Content-Disposition"), "")
                        Dim lastSegment As String = Uri.UnescapeDataString(u.AbsolutePath.Substring(u.AbsolutePath.LastIndexOf("/"c) + 1))
                        If media = "" Then ' no type sent: judge by the name, as for files
                            Dim ext As String = IO.Path.GetExtension(lastSegment).ToLowerInvariant()
                            media = If(ext = ".txt", "text/plain", If(ext = "" OrElse ext = ".htm" OrElse ext = ".html", "text/html", "application/octet-stream"))
                        End If
                        If (media <> "text/html" AndAlso media <> "text/plain") OrElse disposition.ToLowerInvariant().Contains("attachment") Then
                            Dim m As Match = Regex.Match(disposition, "filename\s*=\s*""?([^"";]+)""?", RegexOptions.IgnoreCase)
                            Dim name As String = If(m.Success, m.Groups(1).Value.Trim(), lastSegment)
                            If name = "" Then name = "download"
                            r.Download = New Global.CefSharp.DownloadItem With {.Url = url, .SuggestedFileName = name, .TotalBytes = resp.ContentLength}
                            Try
                                req.Abort() ' leave the body unread
                            Catch
                            End Try
                        Else
                            Dim enc As Encoding = Encoding.UTF8
                            Dim cs As Match = Regex.Match(contentType, "charset\s*=\s*""?([\w\-]+)", RegexOptions.IgnoreCase)
                            If cs.Success Then
                                Try
                                    enc = Encoding.GetEncoding(cs.Groups(1).Value)
                                Catch
                                End Try
                            End If
                            Using reader As New StreamReader(resp.GetResponseStream(), enc)
                                r.Source = reader.ReadToEnd()
                            End Using
                            r.IsHtml = (media = "text/html")
                        End If
                    End Using
                Else
                    Throw New NotSupportedException("Unsupported address: " & url)
                End If
            Catch ex As Exception
                r.ErrorText = ex.Message
            End Try
            Return r
        End Function

        ' The page as plain text: no script/style/comments, tags stripped, entities decoded.
        Private Shared Function HtmlToText(html As String) As String
            Dim opts = RegexOptions.IgnoreCase Or RegexOptions.Singleline
            Dim s As String = Regex.Replace(html, "<(script|style)\b[^>]*>.*?</\1\s*>", "", opts)
            s = Regex.Replace(s, "<!--.*?-->", "", opts)
            s = Regex.Replace(s, "</?(br|p|div|li|tr|h[1-6]|title|table|ul|ol|pre|blockquote)\b[^>]*>", vbLf, opts)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = WebUtility.HtmlDecode(s)
            Dim lines As New List(Of String)
            For Each line As String In Regex.Split(s, "\r\n|\r|\n")
                line = Regex.Replace(line, "[ \t\f\v\u00A0]+", " ").Trim()
                If line <> "" OrElse (lines.Count > 0 AndAlso lines(lines.Count - 1) <> "") Then lines.Add(line)
            Next
            Return String.Join(vbCrLf, lines).TrimEnd()
        End Function

        ' TextBox wants CRLF line ends.
        Private Shared Function NormaliseLines(text As String) As String
            Return Regex.Replace(If(text, ""), "\r\n|\r|\n", vbCrLf)
        End Function

        Public Sub ViewSource()
            Dim f As New Form() With {.Text = "Source - " & Address, .Size = New Size(700, 500)}
            Dim box As New TextBox() With {.ReadOnly = True, .Multiline = True, .ScrollBars = ScrollBars.Both,
                                           .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9),
                                           .Text = NormaliseLines(lastSource)}
            f.Controls.Add(box)
            f.Show()
        End Sub

        Public Sub Copy()
            If view.SelectionLength = 0 Then Return
            Try
                Clipboard.SetText(view.SelectedText)
            Catch ' a busy or missing clipboard is not the page's fault
            End Try
        End Sub

        Public Sub Paste()
            view.Paste()
        End Sub

        ' Prints the page text, page after page; without a printer the failure is swallowed.
        Public Sub Print()
            Try
                Dim remaining As String = view.Text
                Using pd As New PrintDocument(), font As New Font(FontFamily.GenericSansSerif, 10)
                    pd.DocumentName = Address
                    pd.PrintController = New StandardPrintController()
                    AddHandler pd.PrintPage,
                        Sub(sender As Object, e As PrintPageEventArgs)
                            Dim fitted, linesFilled As Integer
                            e.Graphics.MeasureString(remaining, font, e.MarginBounds.Size, StringFormat.GenericTypographic, fitted, linesFilled)
                            e.Graphics.DrawString(remaining.Substring(0, fitted), font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
                            remaining = remaining.Substring(fitted)
                            e.HasMorePages = fitted > 0 AndAlso remaining.Length > 0
                        End Sub
                    pd.Print()
                End Using
            Catch
            End Try
        End Sub

        ' Right click opens the view's menu: the menu handler fills the model; a chosen item goes back
        ' to it.
        Private Sub Menu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs)
            menuStrip.Items.Clear()
            If MenuHandler Is Nothing Then e.Cancel = True : Return
            Dim model As New Global.CefSharp.MenuModel()
            MenuHandler.OnBeforeContextMenu(Me, model)
            For i As Integer = 0 To model.Count - 1
                Dim commandId As Integer = model.GetCommandIdAt(i)
                If commandId = -1 Then
                    menuStrip.Items.Add(New ToolStripSeparator())
                Else
                    Dim item As New ToolStripMenuItem(model.GetLabelAt(i))
                    AddHandler item.Click, Sub() MenuHandler?.OnContextMenuCommand(Me, commandId)
                    menuStrip.Items.Add(item)
                End If
            Next
            e.Cancel = menuStrip.Items.Count = 0
        End Sub

    End Class

End Namespace
