' Animates one app frame, Panel3, in from below and out again. Load records the panel's size and
' location, drops it below the form within 1 ms and starts LiftFrame. That tick slides the panel
' to Top 1, starts AddCtrl and stops itself, so each timer fires once per run, and Lift() restarts
' the chain. Button5 toggles Panel3 between filling the form and free bounds, recording the bounds
' when Fill is released.
Imports Transitions
Public Class AppFramework
    Private frameSize As Size
    Private frameLocation As Point

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function Lift()
        LiftFrame.Start()
    End Function
    Private Sub LiftFrame_Tick(sender As Object, e As EventArgs) Handles LiftFrame.Tick
        Transitions.Transition.run(Panel3, "Top", 1, New TransitionType_CriticalDamping(400))
        AddCtrl.Start()
        LiftFrame.Stop()
    End Sub

    Private Sub AppFramework_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frameSize = Panel3.Size
        frameLocation = Panel3.Location
        Transitions.Transition.run(Panel3, "Top", Me.Height + 30, New TransitionType_EaseInEaseOut(1))
        LiftFrame.Start()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Transitions.Transition.run(Panel3, "Top", Me.Height + 30, New TransitionType_Acceleration(500))
        CloseFrame.Start()
    End Sub

    Private Sub CloseFrame_Tick(sender As Object, e As EventArgs) Handles CloseFrame.Tick
        ' Removal waits for this tick so that the slide-out started by Button1 can play first; the
        ' Skin at Main_f.Controls(0) does the removal.
        CType(Main_f.Controls(0), Skin).RemovApp()
        CloseFrame.Stop()
    End Sub

    Private Sub AddCtrl_Tick(sender As Object, e As EventArgs) Handles AddCtrl.Tick
        If My.Settings.app = "camera" Then
        ElseIf My.Settings.app = "chat" Then
        End If
        AddCtrl.Stop()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Panel3.Dock = DockStyle.Fill Then
            Panel3.Dock = DockStyle.None
            frameSize = Panel3.Size
            frameLocation = Panel3.Location
      
        Else
            Panel3.Dock = DockStyle.Fill

        End If
    End Sub
End Class
