''' <summary>
''' Shows the saved current page address and reloads it when clicked. Another click launches Uno.exe
''' from the startup folder and ignores any failure to start it.
''' </summary>
Public Class Conerror_ctrl

    Private Sub Ritawidinterface1_Click(sender As Object, e As EventArgs) Handles Ritawidinterface1.Click
        Try
            Process.Start(Application.StartupPath & "\uno\Uno.exe")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Me.Visible = False
        My.Settings.OMNIBOXADDRESS = Label3.Text
        ' This cast throws unless the parent form's first control is a WinSkin.
        DirectCast(Me.ParentForm.Controls(0), WinSkin).executeaddress()
    End Sub

    Private Sub Conerror_ctrl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label3.Text = My.Settings.currentwebpage
    End Sub
End Class
