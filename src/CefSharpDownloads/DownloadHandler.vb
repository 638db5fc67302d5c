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
    ''' <summary>
    ''' The program's first window: its thread owns the download list.
    ''' </summary>
    Dim ui As Form = Application.OpenForms(0)
    Public Sub OnBeforeDownload(browser As CefSharp.IBrowser, downloadItem As CefSharp.DownloadItem, callback As CefSharp.IBeforeDownloadCallback) Implements CefSharp.IDownloadHandler.OnBeforeDownload
        ' The engine calls this on its own thread; the list and its items are made on the UI thread.
        If ui.InvokeRequired Then ui.BeginInvoke(Sub() OnBeforeDownload(browser, downloadItem, callback)) : Return

        Dim dtemp As New DownloadItemGUI
        dtemp.FileUrl(downloadItem.Url, downloadItem.SuggestedFileName, downloadItem.TotalBytes)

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
