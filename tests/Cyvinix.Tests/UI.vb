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
