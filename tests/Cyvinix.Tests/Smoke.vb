Public Class StartTests
    <Fact>
    Public Sub StartShowsAddressBarAndFirstTab()
        UI.Run(Sub()
                   Dim w As New Cyvinix.Win
                   w.Show()
                   Dim skin = CType(w.Controls(0), Cyvinix.WinSkin)
                   Assert.True(UI.WaitFor(Function() skin.T.Height = 40))
                   Assert.Equal(1, skin.XtraTabControl1.TabCount)
                   Assert.IsType(Of Cyvinix.Webview)(skin.XtraTabControl1.SelectedTabPage.Controls(0))
               End Sub)
    End Sub
End Class
