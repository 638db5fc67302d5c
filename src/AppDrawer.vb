' Slides a drawer panel, Panel3, on and off the form with Transitions animations, and asks the
' Skin held as Main_f's first control to redraw. draw() drops the panel far below view almost at
' once and starts Lift, whose single tick slides it up to Top 150. The app handlers store the
' chosen app in settings, redraw, start a new frame and slide the panel away.
Imports Transitions

Public Class AppDrawer

    Dim i As New AppFramework

    Private Sub Button4_Click(sender As Object, e As EventArgs)
        ' Me.Height + 30 places the panel's top edge below the form's bottom, hiding it.
        Transitions.Transition.run(Panel3, "Top", Me.Height + 30, New Transitions.TransitionType_CriticalDamping(400))
    End Sub
    Public Function draw()
        Transitions.Transition.run(Panel3, "Top", Me.Height + 300, New Transitions.TransitionType_CriticalDamping(1))
        Lift.Start()
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        My.Settings.app = "camera"
        CType(Main_f.Controls(0), Skin).Redraw()
        CType(Main_f.Controls(0), Skin).Newframe()
        Transitions.Transition.run(Panel3, "Top", Me.Height + 30, New Transitions.TransitionType_CriticalDamping(400))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CType(Main_f.Controls(0), Skin).Redraw()
    End Sub

    Private Sub Lift_Tick(sender As Object, e As EventArgs) Handles Lift.Tick
        Transitions.Transition.run(Panel3, "Top", 150, New Transitions.TransitionType_Deceleration(300))
        Lift.Stop()
    End Sub

    Private Sub AppDrawer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        My.Settings.app = "chat"
        CType(Main_f.Controls(0), Skin).Redraw()
        CType(Main_f.Controls(0), Skin).Newframe()
        Transitions.Transition.run(Panel3, "Top", Me.Height + 30, New Transitions.TransitionType_CriticalDamping(400))
    End Sub
End Class
