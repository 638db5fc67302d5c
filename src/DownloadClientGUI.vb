''' <summary>
''' The download list: one DownloadItemGUI per download in FlowLayoutPanel1.
''' </summary>
Public Class DownloadClientGUI
End Class
