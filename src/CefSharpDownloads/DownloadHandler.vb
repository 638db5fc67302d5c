Imports CefSharp

Namespace CefSharpDownloads
Public Class DownloadHandler : Implements IDownloadHandler
    Dim dpath As String = "C:\Users\" & Environment.UserName & "\Downloads"
    ''' <summary>
    ''' Read once when the handler is created, so this instance does not see later changes to the
    ''' setting.
    ''' </summary>
    Dim customdpath As String = My.Settings.Customdownloadpath
    Dim path As String
    Public Sub OnBeforeDownload(browser As CefSharp.IBrowser, downloadItem As CefSharp.DownloadItem, callback As CefSharp.IBeforeDownloadCallback) Implements CefSharp.IDownloadHandler.OnBeforeDownload


        Dim dtemp As New DownloadItemGUI
        ' CInt overflows for files larger than Integer.MaxValue bytes, about 2 GB.
        dtemp.FileUrl(downloadItem.Url, downloadItem.SuggestedFileName, CInt(downloadItem.TotalBytes))

        If DownloadClientGUI.Visible = False Then


            DownloadClientGUI.Show()
            DownloadClientGUI.FlowLayoutPanel1.Controls.Add(dtemp)

        Else
            DownloadClientGUI.FlowLayoutPanel1.Controls.Add(dtemp)

        End If


    End Sub

    Public Sub OnDownloadUpdated(browser As CefSharp.IBrowser, downloadItem As CefSharp.DownloadItem, callback As CefSharp.IDownloadItemCallback) Implements CefSharp.IDownloadHandler.OnDownloadUpdated


    End Sub
End Class
End Namespace
