Imports CefSharp

''' <summary>
''' Opens a page's popup as a new tab of the same window, or drops it when popups are blocked.
''' </summary>
Public Class LifeSpanHandler : Implements ILifeSpanHandler
    Public Function OnBeforePopup(browserControl As IWebBrowser, targetUrl As String) As Boolean Implements ILifeSpanHandler.OnBeforePopup
        If Not My.Settings.brs_blockpopups Then
            My.Settings.popuplink = targetUrl
            CType(CType(browserControl, Control).FindForm(), Win).oplink()
        End If
        Return True
    End Function
End Class
