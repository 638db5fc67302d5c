' A WinForms user control that shows and drives a single file download. FileUrl picks the target
' folder, records the download in My.Settings, queues one link on the WC downloader and starts it,
' then tries to show the link as an image in PictureBox1. Each progress event from WC starts
' BackgroundWorker1 if it is idle. The worker formats transferred and total bytes through GetSize1
' and GetSize2 into C1 and C2, writes them to the Speed label, and animates ProgressLine by
' percentage. The buttons stop and remove the control or toggle pause and resume, and FileLocLink
' opens the folder stored in exec.
Imports Cyvinix.Bn.Classes
Imports System.ComponentModel
Imports Transitions
Public Class DownloadItemGUI
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its FileDownloadSucceeded and
    ''' ProgressChanged events.
    ''' </summary>
    Public WithEvents WC As New Bn.Classes.FileDownloader(False)
    Private exec As String
    ''' <summary>
    ''' The path ends in a backslash, so FileUrl appends the file name directly, while customdpath
    ''' needs a separator inserted.
    ''' </summary>
    Private dpath As String = "C:\Users\" & Environment.UserName & "\Downloads\"
    ''' <summary>
    ''' The setting is read once, when the control is constructed, so a later change to it only
    ''' affects controls created afterwards.
    ''' </summary>
    Private customdpath As String = My.Settings.Customdownloadpath
    Private Custompath As Boolean = False
    Private C1 As String
    Private fsize As Long
    Private C2 As String
    Private fn As String

    ''' <summary>
    ''' Any failure returns False rather than throwing, including a bad address, a network error or
    ''' data that is not an image.
    ''' </summary>
    Public Shared Function LoadWebImageToPictureBox(pb As PictureBox, ImageURL As String) As Boolean
        Dim ImageStream As IO.MemoryStream

        '   remove spaces (not sure whether this is needed)
        Dim TrimmedURL As String = Trim(ImageURL)
        Try
            '   a very basic web url filter to see if is an url
            If Not TrimmedURL.ToLower.StartsWith("http://") And Not TrimmedURL.ToLower.StartsWith("https://") Then
                '   add it if not
                TrimmedURL = "http://" & TrimmedURL
            End If
            '   read a binary stream from ImageUrl
            Using client As New Net.WebClient
                ' The whole response is held in memory before it is decoded.
                ImageStream = New IO.MemoryStream(client.DownloadData(TrimmedURL))
            End Using
            '   read stream to picturebox's Image, releasing the one it replaces
            Dim old As Image = pb.Image
            pb.Image = Image.FromStream(ImageStream)
            ' The old image is disposed only after the new one is assigned, so the box never
            ' paints a disposed image.
            If old IsNot Nothing Then old.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ' function to get the current size 
    Function GetSize1(thesize As Int64)
        Dim type As String
        ' Thresholds are decimal (1000-based), so 999,999 bytes falls into KB and 2,000,000,000
        ' bytes shows as "2GB". Zero and negative sizes also take the KB branch.
        If thesize < 1000000000 Then
            If thesize < 1000000 Then
                type = "KB"
                ' The division gives a Double that is rounded back into the Int64 with banker's
                ' rounding, so 1,500,000 bytes shows as "2MB" and anything under 500 bytes shows
                ' as "0KB".
                thesize /= 1000
            Else

                type = "MB"
                thesize /= 1000000
            End If

        Else
            type = "GB"
            thesize /= 1000000000
        End If

        ' The text is stored in C1 rather than returned, and the background worker reads that
        ' field afterwards.
        C1 = thesize & type
    End Function
    ' function to get total size 
    Function GetSize2(thesize As Int64)
        Dim type As String
        If thesize < 1000000000 Then
            If thesize < 1000000 Then
                type = "KB"
                thesize /= 1000
            Else

                type = "MB"
                thesize /= 1000000
            End If

        Else
            type = "GB"
            thesize /= 1000000000
        End If

        C2 = thesize & type
    End Function
    ' Getting info
    Function Setinfo()
        FileName.Text = WC.CurrentFile.Name
        fn = WC.CurrentFile.Name
        Try
            ' If TotalSize throws, the error is swallowed and fsize keeps its previous value.
            fsize = WC.TotalSize
        Catch ex As Exception

        End Try

    End Function
    ' starting download
    Function FileUrl(link As String, filename As String, size As Int64)
        ' In Visual Basic a string compares equal to Nothing when it is empty, so an empty setting
        ' also selects the default Downloads folder.
        If customdpath = Nothing Then
            ' Clearing first leaves only this link in the downloader's queue.
            WC.Files.Clear()
            My.Settings.Dpath = dpath & filename
            ' LocalDirectory gets the folder plus the file name, while exec keeps just the folder,
            ' so the link later opens the containing folder.
            WC.LocalDirectory = dpath & filename
            WC.Files.Add(New FileDownloader.FileInfo(link))

            WC.Start()
            Custompath = True
            exec = dpath
        Else
            WC.Files.Clear()
            My.Settings.Dpath = customdpath & "\" & filename
            WC.LocalDirectory = customdpath & "\" & filename
            WC.Files.Add(New FileDownloader.FileInfo(link))


            WC.Start()
            Custompath = False
            exec = customdpath
        End If

        Me.FileName.Text = filename
        fn = filename
        Try
            ' The download link itself is fetched as a picture; for non-image files the helper
            ' simply returns False and the box is left as it was.
            DownloadItemGUI.LoadWebImageToPictureBox(PictureBox1, link)
        Catch ex As Exception

        End Try
        ' DownloadLocation and DownloadName receive one entry each per call, so they stay
        ' index-aligned as a history, and Save persists them.
        My.Settings.DownloadLocation.Add(exec)
        My.Settings.DownloadName.Add(Date.Today & "  " & fn)
        My.Settings.Save()
        ' The caller's size replaces whatever Setinfo read; the worker formats this value as the
        ' total.
        fsize = size


    End Function
    Private Sub WC_FileDownloadSucceeded(sender As Object, e As EventArgs) Handles WC.FileDownloadSucceeded
        Try
            ' The bar turns grey and the folder link appears once the file succeeds.
            ProgressLine.BackColor = Color.DimGray
            FileLocLink.Visible = True
        Catch ex As Exception
        End Try


    End Sub
    ' checking if the progress changed then run background thread
    Private Sub WC_ProgressChanged(sender As Object, e As EventArgs) Handles WC.ProgressChanged
        ' Progress events that arrive while the worker is running are dropped, so at most one
        ' update pass runs at a time.
        If BackgroundWorker1.IsBusy Then


        Else
            BackgroundWorker1.RunWorkerAsync()

        End If

    End Sub


    Private Sub DownloadItemGUI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt.Text = Date.Today()
    End Sub

    ''' <summary>
    ''' Process.Start opens the folder path through the shell. If that throws, Shell is tried, and a
    ''' second failure is ignored.
    ''' </summary>
    Private Sub FileLocLink_Click(sender As Object, e As EventArgs) Handles FileLocLink.Click
        Try
            Process.Start(exec)
        Catch ex As Exception
            Try
                Shell(exec, vbMinimizedFocus)
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Errors from stopping or disposing are swallowed so the control is still removed from
            ' its parent.
            WC.Stop()
            WC.Dispose()
        Catch ex As Exception
        End Try

        Transition.run(Me, "Width", 0, New TransitionType_CriticalDamping(800))
        Try
            Parent.Controls.Remove(Me)
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The pause state lives in the button caption. When WC cannot pause, the click does
        ' nothing and the caption stays "Pause".
        If Button2.Text = "Pause" Then
            If WC.CanPause Then
                WC.Pause()
                Button2.Text = "Resume"
            End If
        ElseIf Button2.Text = "Resume" Then
            WC.Resume()
            Button2.Text = "Pause"
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread; C1 and C2 are filled here before the Invoke below reads them
        ' on the UI thread.
        GetSize1(WC.TotalProgress)
        Try
            GetSize2(fsize)
        Catch ex As Exception
        End Try

        ' Labels belong to the UI thread; the transitions below hand themselves over to it.
        Invoke(Sub() Speed.Text = C1 & " / " & C2)
        ' Only -1 and exact multiples of 10 change the bar; any other value leaves it as it is.
        ' The width mapping is not linear (50 gives 80, 100 gives 227), and -1 differs from 10
        ' only in its grey colour.
        If WC.CurrentFilePercentage(1) = -1 Then
            Transition.run(ProgressLine, "BackColor", Color.Gray, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 10, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 10 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 10, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 20 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 40, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 30 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 50, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 40 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 60, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 50 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 80, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 60 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 120, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 70 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 138, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 80 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 160, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 90 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 210, New TransitionType_EaseInEaseOut(400))
        ElseIf WC.CurrentFilePercentage(1) = 100 Then
            Transition.run(ProgressLine, "BackColor", FileName.ForeColor, New TransitionType_EaseInEaseOut(400))
            Transition.run(ProgressLine, "Width", 227, New TransitionType_EaseInEaseOut(400))
        End If

    End Sub


End Class
