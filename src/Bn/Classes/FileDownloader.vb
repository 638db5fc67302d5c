Imports System.IO
Imports System.Net
Imports System.Threading

Namespace Bn.Classes

    ''' <summary>
    ''' Downloads the urls in Files one after another on a background thread (http, https, file),
    ''' reading in chunks so it can be paused, resumed and stopped. ProgressChanged (at most every
    ''' 100 ms, plus once when a file ends) and FileDownloadSucceeded are raised on the thread that
    ''' called Start when it has a SynchronizationContext (the UI thread), else on the worker.
    ''' Where the bytes go: when LocalDirectory is an existing folder or ends with a separator, each
    ''' file is saved there under its Name; otherwise (the caller's case, a path ending in the file
    ''' name) LocalDirectory is the path of the saved file itself. The folder is created if missing.
    ''' A file that is stopped or fails part way is deleted.
    ''' </summary>
    Public Class FileDownloader
        Implements IDisposable

        Public Class FileInfo
            Private ReadOnly _path As String
            Private ReadOnly _name As String

            Public Sub New(path As String)
                _path = path
                Dim u As New Uri(path)
                _name = Uri.UnescapeDataString(u.Segments(u.Segments.Length - 1)).Trim("/"c)
                If _name = "" Then _name = "download"
            End Sub

            ''' <summary>The url.</summary>
            Public ReadOnly Property Path As String
                Get
                    Return _path
                End Get
            End Property

            ''' <summary>The file name: the url's last segment ("download" when it has none).</summary>
            Public ReadOnly Property Name As String
                Get
                    Return _name
                End Get
            End Property
        End Class

        Public Event ProgressChanged(sender As Object, e As EventArgs)
        Public Event FileDownloadSucceeded(sender As Object, e As EventArgs)

        Private Const ChunkSize As Integer = 64 * 1024
        Private Const ProgressInterval As Integer = 100

        Private ReadOnly _files As New List(Of FileInfo)
        Private ReadOnly _gate As New Object
        Private ReadOnly _running As New ManualResetEvent(True) ' reset while paused
        Private _worker As Thread
        Private _context As SynchronizationContext
        Private _request As WebRequest
        Private _cancel As Boolean
        Private _busy As Boolean
        Private _current As FileInfo
        Private _currentSize As Long = -1
        Private _currentReceived As Long
        Private _totalSize As Long
        Private _totalProgress As Long

        ''' <summary>
        ''' Each file's size comes from the Content-Length of its download; the Boolean is kept for
        ''' the callers and changes nothing.
        ''' </summary>
        Public Sub New(supportsProgress As Boolean)
        End Sub

        Public Property LocalDirectory As String

        Public ReadOnly Property Files As List(Of FileInfo)
            Get
                Return _files
            End Get
        End Property

        Public ReadOnly Property CurrentFile As FileInfo
            Get
                Return _current
            End Get
        End Property

        ''' <summary>
        ''' Bytes: the known Content-Lengths added up (a file sent without one counts once it is
        ''' complete); 0 while none is known.
        ''' </summary>
        Public ReadOnly Property TotalSize As Long
            Get
                Return Interlocked.Read(_totalSize)
            End Get
        End Property

        ''' <summary>Bytes received in this run, all files together.</summary>
        Public ReadOnly Property TotalProgress As Long
            Get
                Return Interlocked.Read(_totalProgress)
            End Get
        End Property

        ''' <summary>True from Start until the last file ends (also while paused).</summary>
        Public ReadOnly Property CanPause As Boolean
            Get
                Return _busy
            End Get
        End Property

        ''' <summary>The current file's percentage, rounded; -1 while its size is unknown.</summary>
        Public Function CurrentFilePercentage(decimals As Integer) As Double
            Dim size As Long = Interlocked.Read(_currentSize)
            If size < 0 Then Return -1
            If size = 0 Then Return 100
            Dim got As Long = Interlocked.Read(_currentReceived)
            Return Math.Round(got * 100.0R / size, Math.Max(0, Math.Min(15, decimals)))
        End Function

        Public Sub Start()
            SyncLock _gate
                If _busy Then Return
                _busy = True
                _cancel = False
                _running.Set()
                _context = SynchronizationContext.Current
                _totalSize = 0
                _totalProgress = 0
                _currentReceived = 0
                _currentSize = -1
                _current = Nothing
                Dim list As New List(Of FileInfo)(_files)
                Dim target As String = LocalDirectory
                _worker = New Thread(Sub() Work(list, target))
                _worker.IsBackground = True
                _worker.Name = "FileDownloader"
                _worker.Start()
            End SyncLock
        End Sub

        ''' <summary>Blocks the worker before its next chunk.</summary>
        Public Sub Pause()
            If _busy Then _running.Reset()
        End Sub

        Public Sub [Resume]()
            _running.Set()
        End Sub

        ''' <summary>
        ''' Cancels the download and waits (up to 10 s) until the worker has deleted the partial
        ''' file. No FileDownloadSucceeded follows for the file that was cut.
        ''' </summary>
        Public Sub [Stop]()
            Dim w As Thread
            SyncLock _gate
                _cancel = True
                _running.Set()
                Try
                    If _request IsNot Nothing Then _request.Abort()
                Catch ex As Exception
                End Try
                w = _worker
            End SyncLock
            If w IsNot Nothing AndAlso w IsNot Thread.CurrentThread Then w.Join(10000)
        End Sub

        Private Function TargetPath(dir As String, file As FileInfo) As String
            If String.IsNullOrEmpty(dir) Then dir = AppDomain.CurrentDomain.BaseDirectory
            ' A backslash is a Windows separator; on Mono under Unix make it the native one.
            If Path.DirectorySeparatorChar = "/"c Then dir = dir.Replace("\"c, "/"c)
            Dim isFolder As Boolean = Directory.Exists(dir) OrElse
                dir.EndsWith(Path.DirectorySeparatorChar) OrElse dir.EndsWith(Path.AltDirectorySeparatorChar)
            Dim full As String
            If isFolder Then
                Directory.CreateDirectory(dir)
                full = Path.Combine(dir, file.Name)
            Else
                full = dir
                Dim parent As String = Path.GetDirectoryName(Path.GetFullPath(full))
                If Not String.IsNullOrEmpty(parent) Then Directory.CreateDirectory(parent)
            End If
            Return full
        End Function

        Private Shared Function MakeRequest(url As String) As WebRequest
            Dim req As WebRequest = WebRequest.Create(url)
            req.Timeout = 30000
            Dim http = TryCast(req, HttpWebRequest)
            If http IsNot Nothing Then
                http.ReadWriteTimeout = 30000
                http.UserAgent = "Cyvinix"
            End If
            Return req
        End Function

        Private Sub Work(list As List(Of FileInfo), dir As String)
            Try
                For i As Integer = 0 To list.Count - 1
                    If _cancel Then Exit For
                    Dim f As FileInfo = list(i)
                    _current = f
                    Interlocked.Exchange(_currentReceived, 0)
                    Interlocked.Exchange(_currentSize, -1)
                    Dim ok As Boolean = DownloadOne(f, TargetPath(dir, f))
                    Raise(AddressOf OnProgress)
                    If ok Then Raise(AddressOf OnSucceeded)
                Next
            Catch ex As Exception
                ' A folder that cannot be made or a bad url ends the run quietly.
            Finally
                SyncLock _gate
                    _request = Nothing
                    _busy = False
                End SyncLock
            End Try
        End Sub

        ''' <summary>Saves one url to full; True when it arrived whole.</summary>
        Private Function DownloadOne(f As FileInfo, full As String) As Boolean
            Dim ok As Boolean = False
            Dim created As Boolean = False
            Try
                Dim req As WebRequest = MakeRequest(f.Path)
                SyncLock _gate
                    If _cancel Then Return False
                    _request = req
                End SyncLock
                Using resp As WebResponse = req.GetResponse()
                    Dim len As Long = resp.ContentLength
                    If len >= 0 Then
                        Interlocked.Exchange(_currentSize, len)
                        Interlocked.Add(_totalSize, len)
                    End If
                    Using input As Stream = resp.GetResponseStream()
                        Using output As New FileStream(full, FileMode.Create, FileAccess.Write, FileShare.Read)
                            created = True
                            Dim buf(ChunkSize - 1) As Byte
                            Dim clock As Stopwatch = Stopwatch.StartNew()
                            Do
                                _running.WaitOne()
                                If _cancel Then Exit Do
                                Dim n As Integer = input.Read(buf, 0, buf.Length)
                                If n <= 0 Then
                                    ok = len < 0 OrElse Interlocked.Read(_currentReceived) = len
                                    Exit Do
                                End If
                                output.Write(buf, 0, n)
                                Interlocked.Add(_currentReceived, n)
                                Interlocked.Add(_totalProgress, n)
                                If clock.ElapsedMilliseconds >= ProgressInterval Then
                                    clock.Restart()
                                    Raise(AddressOf OnProgress)
                                End If
                            Loop
                        End Using
                    End Using
                End Using
                If ok AndAlso Interlocked.Read(_currentSize) < 0 Then
                    ' The size is known once the whole file is in.
                    Interlocked.Exchange(_currentSize, Interlocked.Read(_currentReceived))
                    Interlocked.Add(_totalSize, Interlocked.Read(_currentReceived))
                End If
            Catch ex As Exception
                ok = False
            Finally
                SyncLock _gate
                    _request = Nothing
                End SyncLock
            End Try
            If Not ok AndAlso created Then
                Try
                    File.Delete(full)
                Catch ex As Exception
                End Try
            End If
            Return ok AndAlso Not _cancel
        End Function

        Private Sub Raise(handler As SendOrPostCallback)
            Dim ctx As SynchronizationContext = _context
            If ctx Is Nothing Then
                handler(Nothing)
            Else
                ctx.Post(handler, Nothing)
            End If
        End Sub

        Private Sub OnProgress(state As Object)
            RaiseEvent ProgressChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnSucceeded(state As Object)
            RaiseEvent FileDownloadSucceeded(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
            _running.Close()
        End Sub
    End Class

End Namespace
