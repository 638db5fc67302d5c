Imports Cyvinix

Public Class DownloadTests
    ''' <summary>
    ''' Fills count bytes from a Random seeded with count, so a given size yields the same content
    ''' each time and saved files can be compared with the served data; count 0 gives an empty
    ''' array.
    ''' </summary>
    Private Shared Function Bytes(count As Integer) As Byte()
        Dim b(count - 1) As Byte
        Dim r As New Random(count)
        r.NextBytes(b)
        Return b
    End Function

    <Fact>
    Public Sub FileThatIsNotAPageGoesToDownloadList()
        UI.Run(Sub()
                   Using site As New Site
                       Dim folder = TempDir()
                       ' Downloads are pointed at a fresh temp folder, so the file checks see only
                       ' what this test wrote.
                       Settings.Customdownloadpath = folder
                       Dim data = Bytes(300000)
                       Dim url = site.Add("data.zip", "application/zip", data)
                       Dim url2 = site.Add("more.bin", "application/octet-stream", Bytes(1000))
                       Dim skin = OpenWin()
                       ' A zip is not a page, so navigating to it is expected to show the
                       ' DownloadClientGUI list with one DownloadItemGUI named after the file.
                       Go(skin, url)
                       Dim list = Cyvinix.My.MyProject.Forms.DownloadClientGUI
                       Assert.True(list.Visible)
                       Dim item = CType(list.FlowLayoutPanel1.Controls(0), DownloadItemGUI)
                       Assert.Equal("data.zip", item.FileName.Text)
                       ' The transfer counts as finished once the file exists and item.WC no
                       ' longer reports CanPause; only then are the bytes compared.
                       Assert.True(UI.WaitFor(Function() File.Exists(Path.Combine(folder, "data.zip")) AndAlso Not item.WC.CanPause))
                       Assert.Equal(data, File.ReadAllBytes(Path.Combine(folder, "data.zip")))
                       ' Sizes are shown in steps of 1000: 300000 bytes reads as "300KB", where
                       ' dividing by 1024 would give about 293.
                       Assert.True(UI.WaitFor(Function() item.Speed.Text = "300KB / 300KB"))
                       Assert.True(UI.WaitFor(Function() item.ProgressLine.Width = 227))
                       Assert.True(UI.WaitFor(Function() item.FileLocLink.Visible))
                       ' A finished download appends its folder to DownloadLocation and today's
                       ' date, two spaces and the file name to DownloadName.
                       Assert.Equal(folder, Settings.DownloadLocation(Settings.DownloadLocation.Count - 1))
                       Assert.Equal(Date.Today & "  data.zip", Settings.DownloadName(Settings.DownloadName.Count - 1))

                       Go(skin, url2)
                       ' A second non-page address adds a second item to the same list instead of
                       ' replacing the first.
                       Assert.Equal(2, list.FlowLayoutPanel1.Controls.Count)
                       Assert.True(UI.WaitFor(Function() File.Exists(Path.Combine(folder, "more.bin"))))

                       ' The engine hands a download over on its own thread; this one says it is 3 GB.
                       Dim handler As New CefSharpDownloads.DownloadHandler
                       ' The site serves 1000 bytes while TotalBytes claims 3000000000; the
                       ' expected "1KB / 3GB" shows the total is taken from TotalBytes (3000000000
                       ' / 1000^3 = 3) and the received count from the real transfer.
                       Dim big As New CefSharp.DownloadItem With {.Url = site.Add("big.iso", "application/octet-stream", Bytes(1000)), .SuggestedFileName = "big.iso", .TotalBytes = 3000000000L}
                       ThreadPool.QueueUserWorkItem(Sub() handler.OnBeforeDownload(Nothing, big, Nothing))
                       ' Even though OnBeforeDownload runs on a pool thread, the third item must
                       ' reach the list.
                       Assert.True(UI.WaitFor(Function() list.FlowLayoutPanel1.Controls.Count = 3))
                       Dim item3 = CType(list.FlowLayoutPanel1.Controls(2), DownloadItemGUI)
                       Assert.True(UI.WaitFor(Function() item3.Speed.Text = "1KB / 3GB"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PauseStopsAndResumeFinishes()
        UI.Run(Sub()
                   Using site As New Site
                       Dim folder = TempDir()
                       Settings.Customdownloadpath = folder
                       Dim data = Bytes(1200000)
                       Dim url = site.Add("slow.bin", "application/octet-stream", data)
                       ' SlowFile is set on this file because the later check that the held
                       ' progress is short of the full size needs the transfer still under way
                       ' when paused.
                       site.SlowFile = "slow.bin"
                       Dim item As New DownloadItemGUI
                       Dim host As New Form
                       host.Controls.Add(item)
                       host.Show()
                       item.FileUrl(url, "slow.bin", data.Length)
                       Assert.True(UI.WaitFor(Function() item.WC.TotalProgress > 0))
                       ' Button2 toggles between pausing and resuming, and its caption names the
                       ' next action.
                       item.Button2.PerformClick()
                       Assert.Equal("Resume", item.Button2.Text)
                       UI.Pump(300)
                       ' Progress sampled 500 ms apart, after a 300 ms settle, must not move while
                       ' paused.
                       Dim held = item.WC.TotalProgress
                       UI.Pump(500)
                       Assert.Equal(held, item.WC.TotalProgress)
                       Assert.True(held < data.Length)

                       item.Button2.PerformClick()
                       Assert.Equal("Pause", item.Button2.Text)
                       ' Resuming must finish the same file with identical bytes; the 20000 wait
                       ' allows for the slow serving.
                       Assert.True(UI.WaitFor(Function() Not item.WC.CanPause, 20000))
                       Assert.Equal(data, File.ReadAllBytes(Path.Combine(folder, "slow.bin")))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsDownloadAndRemovesItem()
        UI.Run(Sub()
                   Using site As New Site
                       Dim folder = TempDir()
                       Settings.Customdownloadpath = folder
                       Dim url = site.Add("slow.bin", "application/octet-stream", Bytes(1200000))
                       site.SlowFile = "slow.bin"
                       Dim list = Cyvinix.My.MyProject.Forms.DownloadClientGUI
                       Dim item As New DownloadItemGUI
                       list.FlowLayoutPanel1.Controls.Add(item)
                       list.Show()
                       item.FileUrl(url, "slow.bin", 1200000)
                       Assert.True(UI.WaitFor(Function() item.WC.TotalProgress > 0))
                       ' Button1 cancels: the item leaves the list at once, stops, and leaves no
                       ' partial file in the folder.
                       item.Button1.PerformClick()
                       Assert.Empty(list.FlowLayoutPanel1.Controls)
                       Assert.False(item.WC.CanPause)
                       Assert.False(File.Exists(Path.Combine(folder, "slow.bin")))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub WebImageLoadsOnlyWhenItIsAnImage()
        UI.Run(Sub()
                   Using site As New Site
                       Dim png As New IO.MemoryStream
                       ' A 3×2 PNG is built in memory so the loaded size can be checked.
                       Using b As New Bitmap(3, 2)
                           b.Save(png, Imaging.ImageFormat.Png)
                       End Using
                       Dim image = site.Add("i.png", "image/png", png.ToArray())
                       Dim text = site.AddText("t.txt", "not an image")
                       Dim box As New PictureBox
                       Assert.True(DownloadItemGUI.LoadWebImageToPictureBox(box, image))
                       Assert.Equal(New Size(3, 2), box.Image.Size)
                       Dim shown = box.Image
                       ' For text that is not an image and for an address that cannot be fetched,
                       ' the function returns False and the PictureBox keeps the image it already
                       ' had.
                       Assert.False(DownloadItemGUI.LoadWebImageToPictureBox(box, text))
                       Assert.False(DownloadItemGUI.LoadWebImageToPictureBox(box, "127.0.0.1:1/none.png"))
                       Assert.Same(shown, box.Image)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub UnansweredDownloadDoesNotCrash()
        UI.Run(Sub()
                   Settings.Customdownloadpath = TempDir()
                   Dim item As New DownloadItemGUI
                   ' Nothing answers this address and the total size is 0; the item must still
                   ' reach its stopped state with the name shown, without throwing.
                   item.FileUrl("http://127.0.0.1:1/gone.zip", "gone.zip", 0)
                   Assert.True(UI.WaitFor(Function() Not item.WC.CanPause))
                   Assert.Equal("gone.zip", item.FileName.Text)
               End Sub)
    End Sub
End Class
