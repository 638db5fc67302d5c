''' <summary>
''' Slide-in panel pinned to the screen's top-left at full screen height: on load it animates its
''' width and Panel2 into view, and a timer later reveals Label1. The first Button5 press fills
''' Frame with an App_Options control; any later press closes the form, as does losing focus.
''' </summary>
Public Class SideBar
    ''' <summary>
    ''' Stays 1 until Button5 first shows the options; setcount sets it back to 1, so the next press
    ''' shows them again.
    ''' </summary>
    Dim count As Integer = 1
    Private Sub SideBar_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
    Function setcount()

        count = 1
    End Function
    Private Sub SideBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)

        Me.Height = My.Computer.Screen.Bounds.Height
        Transitions.Transition.run(Panel2, "Left", 43, New Transitions.TransitionType_CriticalDamping(400))
        Transitions.Transition.run(Me, "Width", 346, New Transitions.TransitionType_EaseInEaseOut(200))
        ShowLabel1.Start()
    End Sub
    Private Sub ShowLabel1_Tick(sender As Object, e As EventArgs) Handles ShowLabel1.Tick
        Label1.Visible = True
        Transitions.Transition.run(Label1, "Height", 66, New Transitions.TransitionType_CriticalDamping(300))

        ' Stopping here makes the heading animation run only once per load.
        ShowLabel1.Stop()

    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click


        If count = 1 Then
            Dim d As New App_Options
            Frame.Controls.Clear()
            Label1.Text = "Options"
            Frame.Controls.Add(d)
            count += 1
            Transitions.Transition.run(Me, "Width", 346, New Transitions.TransitionType_EaseInEaseOut(200))
        Else
            Me.Close()
        End If
    End Sub


    Private Sub Frame_Paint(sender As Object, e As PaintEventArgs) Handles Frame.Paint

    End Sub
End Class
