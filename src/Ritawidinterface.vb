Imports Transitions

''' <summary>
''' Animates four controls with two timers that hand off to each other. Ijump stops Active and
''' starts Jump, whose single tick lifts each control 20 pixels with its own bounce duration and
''' then restarts Active. Active then lowers them 8 pixels on every tick until the next jump.
''' Loading the control and clicking any of the four controls both go through Ijump.
''' </summary>
Public Class ritawidinterface 
    Private Sub ritawidinterface_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Ijump()
        Active.Start()

    End Sub

    Private Sub Active_Tick(sender As Object, e As EventArgs) Handles Active.Tick
        ' Each target comes from the current position, so every tick moves a control further down
        ' from wherever its running transition has reached.
        Transition.run(p1, "Top", p1.Location.Y + 8, New TransitionType_Bounce(2090))
        Transition.run(p2, "Top", p2.Location.Y + 8, New TransitionType_Bounce(900))
        Transition.run(p3, "Top", p3.Location.Y + 8, New TransitionType_Bounce(1500))
        Transition.run(p4, "Top", p4.Location.Y + 8, New TransitionType_Bounce(2200))
    End Sub

    Private Sub Jump_Tick(sender As Object, e As EventArgs) Handles Jump.Tick
        Transition.run(p1, "Top", p1.Location.Y - 20, New TransitionType_Bounce(700))
        Transition.run(p2, "Top", p2.Location.Y - 20, New TransitionType_Bounce(820))
        Transition.run(p3, "Top", p3.Location.Y - 20, New TransitionType_Bounce(950))
        Transition.run(p4, "Top", p4.Location.Y - 20, New TransitionType_Bounce(1500))
        Jump.Stop()
        Active.Start()
    End Sub

    Function Ijump()
        Active.Stop()
        Jump.Start()

    End Function

    Private Sub p3_Click(sender As Object, e As EventArgs) Handles p3.Click
        Ijump()

    End Sub

    Private Sub p1_Click(sender As Object, e As EventArgs) Handles p1.Click
        Ijump()

    End Sub

    Private Sub p2_Click(sender As Object, e As EventArgs) Handles p2.Click
        Ijump()

    End Sub

    Private Sub p4_Click(sender As Object, e As EventArgs) Handles p4.Click
        Ijump()

    End Sub
End Class
