''' <summary>
''' Rita's feed inside the Skin: the main panel Frame with the reply (Label1 in Panel8 in Panel1),
''' the loading picture LdGif, and a button that opens the listening panel.
''' </summary>
Public Class Framework
    Private s As Speak

    Public Function showmain_frame()
        Frame.Visible = True
    End Function
    Public Function Removespeak()
        Controls.Remove(s)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        s = New Speak
        s.Dock = DockStyle.Fill
        Frame.Visible = False
        Controls.Add(s)
    End Sub
End Class
