Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test body on one lasting UI thread, as the program runs on its one UI thread: forms,
''' the default form instances and the events posted back by the browser all meet there.
''' </summary>
Module UI
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private Worker As Thread

    Public Sub Run(body As Action)
        SyncLock Jobs
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                        ' As under a debugger: a control touched from another thread throws.
                                        Control.CheckForIllegalCrossThreadCalls = True
                                        For Each job In Jobs.GetConsumingEnumerable()
                                            job()
                                        Next
                                    End Sub) With {.IsBackground = True}
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Jobs.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Dispose()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>Pumps window messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional ms As Integer = 8000) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > ms
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    Public Sub Pump(ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    Public ReadOnly Property Settings As Cyvinix.My.MySettings
        Get
            Return Cyvinix.My.MySettings.Default
        End Get
    End Property
End Module

''' <summary>
''' Serves files from memory on 127.0.0.1, the slow file to the downloader in small timed chunks.
''' </summary>
Public Class Site : Implements IDisposable
    Private ReadOnly Listener As New Net.HttpListener
    Public ReadOnly Files As New Dictionary(Of String, Tuple(Of String, Byte()))
    Public ReadOnly Root As String
    Public SlowFile As String = ""

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Root = "http://127.0.0.1:" & port & "/"
        Listener.Prefixes.Add(Root)
        Listener.Start()
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Function Add(name As String, type As String, body As Byte()) As String
        Files(name) = Tuple.Create(type, body)
        Return Root & name
    End Function

    Public Function AddText(name As String, body As String) As String
        Return Add(name, If(name.EndsWith(".html"), "text/html", "text/plain"), Text.Encoding.UTF8.GetBytes(body))
    End Function

    Private Sub Serve()
        Do While Listener.IsListening
            Dim c As Net.HttpListenerContext
            Try
                c = Listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            ThreadPool.QueueUserWorkItem(Sub() Answer(c))
        Loop
    End Sub

    Private Sub Answer(c As Net.HttpListenerContext)
        Try
            Dim name = c.Request.Url.AbsolutePath.TrimStart("/"c)
            If Not Files.ContainsKey(name) Then
                c.Response.StatusCode = 404
                c.Response.Close()
                Return
            End If
            Dim f = Files(name)
            c.Response.ContentType = f.Item1
            c.Response.ContentLength64 = f.Item2.Length
            ' The download list fetches a file twice (once as its picture): only the downloader's
            ' own request, known by its agent, is slowed.
            Dim slow = name = SlowFile AndAlso c.Request.UserAgent = "Cyvinix"
            Dim chunk = If(slow, 16384, f.Item2.Length)
            For i = 0 To f.Item2.Length - 1 Step Math.Max(chunk, 1)
                c.Response.OutputStream.Write(f.Item2, i, Math.Min(chunk, f.Item2.Length - i))
                c.Response.OutputStream.Flush()
                If slow Then Thread.Sleep(20)
            Next
            c.Response.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class

''' <summary>
''' Drives the browser window as a user does.
''' </summary>
Module Browser
    Public Function OpenWin() As Cyvinix.WinSkin
        Dim w = Cyvinix.My.MyProject.Forms.Win
        w.Show()
        Dim skin = CType(w.Controls(0), Cyvinix.WinSkin)
        UI.WaitFor(Function() skin.T.Height = 40)
        Return skin
    End Function

    Public Function View(skin As Cyvinix.WinSkin) As Cyvinix.Webview
        Return CType(skin.XtraTabControl1.SelectedTabPage.Controls(0), Cyvinix.Webview)
    End Function

    Public Function PageText(skin As Cyvinix.WinSkin) As String
        Return View(skin).Core.Controls(0).Text
    End Function

    ''' <summary>Types the address in the address bar, presses Enter and waits for the page.</summary>
    Public Sub Go(skin As Cyvinix.WinSkin, address As String)
        skin.Omnibox.Text = address
        Raise(skin.Omnibox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        WaitLoaded(skin)
    End Sub

    Public Sub WaitLoaded(skin As Cyvinix.WinSkin)
        UI.WaitFor(Function() Not View(skin).Core.IsLoading)
        UI.Pump(50)
    End Sub

    ''' <summary>Picks an item of the page's right-click menu by its label.</summary>
    Public Sub MenuCommand(skin As Cyvinix.WinSkin, label As String)
        Dim core = View(skin).Core
        Dim model As New CefSharp.MenuModel
        core.MenuHandler.OnBeforeContextMenu(core, model)
        Dim index = Enumerable.Range(0, model.Count).First(Function(i) model.GetLabelAt(i) = label)
        core.MenuHandler.OnContextMenuCommand(core, model.GetCommandIdAt(index))
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Public Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    Public Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "cyvinix-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
