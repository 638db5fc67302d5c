Imports WolframAlphaNET

Public Class Return_Computation
    Private Sub Title_TextChanged(sender As Object, e As EventArgs) Handles Title.TextChanged
        ' The first letter of the title; an empty title leaves it empty.
        Lt.Text = Strings.Left(Title.Text, 1)
    End Sub
    Private Sub Subtitle_TextChanged(sender As Object, e As EventArgs) Handles Subtitle.TextChanged
        ' Subtitle text arriving ends the waiting state.
        PictureBox3.Visible = False
        Label5.Visible = False
        Panel4.AutoScroll = True
    End Sub

    Private Sub StopB_Click(sender As Object, e As EventArgs) Handles StopB.Click
        Me.ParentForm.Close()
    End Sub
End Class
