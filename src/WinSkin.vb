Imports DevExpress.XtraTab
Imports Transitions

''' <summary>
''' The browser chrome inside Win: the address bar T, the side panels LT and RP (history), and one
''' tab per page, each holding a Webview.
''' </summary>
Public Class WinSkin
    ''' <summary>
    ''' When True, the address in OMNIBOXADDRESS is loaded into the first tab once loading is done;
    ''' plucktab sets it on a new Win.
    ''' </summary>
    Public pluck As Boolean = False

    ''' <summary>
    ''' The Webview of the selected tab.
    ''' </summary>
    Private Function View() As Webview
        ' Throws when no tab is selected or the tab holds no Webview, so every other command here
        ' depends on at least one tab existing.
        Return XtraTabControl1.SelectedTabPage.Controls.OfType(Of Webview)().First()
    End Function

    Private Function NewTab() As Webview
        Dim page As New XtraTabPage("New tab")
        Dim w As New Webview
        w.Dock = DockStyle.Fill
        page.Controls.Add(w)
        XtraTabControl1.TabPages.Add(page)
        ' Selecting the page before returning makes View, and so oplink's Go, act on this new tab.
        XtraTabControl1.SelectedTabPage = page
        w.Loadsettings()
        Return w
    End Function

    Private Sub WinSkin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NewTab()
        ' Slides the address bar open to 40 pixels over 400 ms.
        Transition.run(T, "Height", 40, New TransitionType_CriticalDamping(400))
        ' Win copies pluck after adding this control, so it is read once Win's load is done.
        BeginInvoke(New MethodInvoker(Sub()
                                          If pluck Then executeaddress()
                                      End Sub))
    End Sub

    Private Sub Omnibox_KeyDown(sender As Object, e As KeyEventArgs) Handles Omnibox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' The typed text travels through the setting, because executeaddress reads only
            ' OMNIBOXADDRESS.
            My.Settings.OMNIBOXADDRESS = Omnibox.Text
            executeaddress()
        End If
    End Sub

    Public Function executeaddress()
        View.Go(My.Settings.OMNIBOXADDRESS)
    End Function

    Public Function LoadInProg()
        LoadStrip.Visible = True
    End Function
    Public Function SecLoad()
        LoadStrip.Visible = True
    End Function
    Public Function SecLoadFalse()
        LoadStrip.Visible = False
    End Function
    Private Sub ProgBar_Tick(sender As Object, e As EventArgs) Handles ProgBar.Tick
        LoadStrip.Visible = False
        ' The timer hides the strip once and stops, so it must be started again for each use.
        ProgBar.Stop()
    End Sub

    Public Function minim()
        ' Collapses both side panels to zero width; hist widens RP again.
        Transition.run(LT, "Width", 0, New TransitionType_CriticalDamping(400))
        Transition.run(RP, "Width", 0, New TransitionType_CriticalDamping(400))
    End Function
    Public Function oplink()
        NewTab.Go(My.Settings.popuplink)
    End Function
    Public Function NextTab()
        ' The index stops at the last tab and does not wrap around; prevtab stops at the first tab
        ' the same way.
        If XtraTabControl1.SelectedIndex < XtraTabControl1.TabCount - 1 Then XtraTabControl1.SelectedIndex += 1
    End Function
    Public Function prevtab()
        If XtraTabControl1.SelectedIndex > 0 Then XtraTabControl1.SelectedIndex -= 1
    End Function
    Public Function plucktab()
        ' The address is saved before the tab goes, so the new window can read it through pluck.
        My.Settings.OMNIBOXADDRESS = View.Core.Address
        XtraTabControl1.TabPages.Remove(XtraTabControl1.SelectedTabPage)
        ' Opens a fresh tab when the last one is removed, so View still finds a Webview.
        If XtraTabControl1.TabCount = 0 Then NewTab()
        Dim w As New Win
        w.pluck = True
        w.Show()
    End Function
    Public Function snap()
        View.ToBitmap()
    End Function

    Public Function hist()
        HistList.Items.Clear()
        ' The list shows HDate, but a click loads HistoryLog at the same index, so the two
        ' settings must stay parallel, entry for entry.
        For Each d In My.Settings.HDate
            HistList.Items.Add(d)
        Next
        Transition.run(RP, "Width", 260, New TransitionType_CriticalDamping(400))
    End Function
    Private Sub HistList_Click(sender As Object, e As EventArgs) Handles HistList.Click
        If HistList.SelectedIndex >= 0 Then
            My.Settings.OMNIBOXADDRESS = My.Settings.HistoryLog(HistList.SelectedIndex)
            executeaddress()
        End If
    End Sub

    Public Function Back()
        View.Core.Back()
    End Function
    Public Function Forward()
        View.Core.Forward()
    End Function
    Public Function reload()
        View.Core.Reload()
    End Function
    Public Function ViewSource()
        View.Core.ViewSource()
    End Function
    Public Function Copy()
        View.Core.Copy()
    End Function
    Public Function Paste()
        View.Core.Paste()
    End Function
    Public Function Print()
        View.Core.Print()
    End Function
    Public Function Save()
        ' The address is fetched again with WebClient on the UI thread, so the window blocks until
        ' the file is written.
        Using d As New SaveFileDialog
            If d.ShowDialog() = DialogResult.OK Then
                Using c As New Net.WebClient
                    c.DownloadFile(View.Core.Address, d.FileName)
                End Using
            End If
        End Using
    End Function
    Public Function ParseRitaCommand()
        ' Shows the default instance of Main_f.
        Main_f.Show()
    End Function
End Class
