' Stand-in for "Uno", a separate game program that Cyvinix starts (not served here): one window
' titled "Uno" saying that it is a stand-in.

Module UnoProgram

    Sub Main()
        Application.EnableVisualStyles()
        Dim f As New Form With {.Text = "Uno", .Size = New Size(360, 200), .StartPosition = FormStartPosition.CenterScreen}
        Dim l As New Label With {
            .Text = "Uno" & vbCrLf & "(stand-in for the Uno game)",
            .Dock = DockStyle.Fill,
            .TextAlign = ContentAlignment.MiddleCenter,
            .Font = New Font(FontFamily.GenericSansSerif, 14)}
        f.Controls.Add(l)
        Application.Run(f)
    End Sub

End Module
