Imports CefSharp

''' <summary>
''' The page's context menu: Win's commands, the tab's bookmark, and Options.
''' </summary>
Public Class MenuHandler : Implements IContextMenuHandler
    ' Win's commands by name, in menu order; the command id is the index.
    Private ReadOnly Commands() As String = {"Back", "Forward", "Reload", "Viewsource", "Copy", "Paste", "Print", "save", "snap", "hist", "histclear", "nextab", "prevtab", "plucktab", "Askrita"}
    ''' <summary>
    ''' Labels must line up with Commands index by index, since an item's command id is its index in
    ''' both arrays.
    ''' </summary>
    Private ReadOnly Labels() As String = {"Back", "Forward", "Reload", "View source", "Copy", "Paste", "Print", "Save page", "Snapshot", "History", "Clear history", "Next tab", "Previous tab", "Pluck tab", "Ask Rita"}

    Public Sub OnBeforeContextMenu(browserControl As IWebBrowser, model As IMenuModel) Implements IContextMenuHandler.OnBeforeContextMenu
        model.Clear()
        For n = 0 To Commands.Length - 1
            model.AddItem(n, Labels(n))
        Next
        model.AddSeparator()
        ' With 15 commands, Bookmark gets id 15 and Options gets id 16, just past the named
        ' commands.
        model.AddItem(Commands.Length, "Bookmark")
        model.AddItem(Commands.Length + 1, "Options")
    End Sub

    Public Function OnContextMenuCommand(browserControl As IWebBrowser, commandId As Integer) As Boolean Implements IContextMenuHandler.OnContextMenuCommand
        Dim view As Control = browserControl
        If commandId < Commands.Length Then
            ' The name is looked up at run time on the form that holds the browser, so each entry
            ' must match a public method there or the call throws.
            CallByName(view.FindForm(), Commands(commandId), CallType.Method)
        ElseIf commandId = Commands.Length Then
            ' This assumes the browser's direct parent is a Webview.
            CType(view.Parent, Webview).SetBookmarkNow()
        Else
            ' Any id above Commands.Length, that is Options, lands here.
            SideBar.Show()
        End If
        Return True
    End Function
End Class
