' A user control serves as the window frame for its parent form. It moves the form by dragging
' Panel4, resizes it from the Button6 grip through the Resize timer, and switches between the
' saved size and full-screen size. On load, timers animate the panels and then dock one Framework
' instance into XFeed. The public functions then change what that Framework shows: error or reply
' text, a loading image, or hosted AppFramework and AppDrawer instances. These instances are
' created with the control and reused, so each add and remove acts on the same objects.
' Transition.run tweens a named property to a target value over the given milliseconds.
Imports Transitions

Public Class Skin


#Region "Vars"
    ''' <summary>
    ''' drag is True only between MouseDown and MouseUp on Panel4, and mousex and mousey hold the
    ''' cursor's offset from the form's top-left corner at the press.
    ''' </summary>
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer
    Private f As New Framework
    Private i As New AppFramework
    Private a As New AppDrawer
    Private s As New Speak


#End Region

#Region "SkinColorHandler"
    ''' <summary>
    ''' Fades Panel4 back to its base colour over 400 ms, undoing the colour Button1_Click applies.
    ''' It returns Nothing, like the other public functions here.
    ''' </summary>
    Public Function RevertSkinColor()
        Transition.run(Panel4, "BackColor", Color.FromArgb(26, 36, 40), New TransitionType_EaseInEaseOut(400))
        Return Nothing
    End Function
#End Region

    Private Sub Panel4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseDown
        drag = True
        ' Storing the offset keeps the same point of the form under the cursor. For example, a
        ' press at X 500 with the form's Left at 300 gives 200, and a later move to X 520 puts
        ' Left at 320.
        mousex = Windows.Forms.Cursor.Position.X - Me.ParentForm.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.ParentForm.Top
    End Sub

    Private Sub Panel4_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseMove
        If drag Then
            Me.ParentForm.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.ParentForm.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub Panel4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseUp
        drag = False
    End Sub

    Public Sub Chatmode()
        Me.XFeed.Controls.Clear()
        Me.XtraControls.Visible = False

    End Sub

#Region "Resizing"
    ''' <summary>
    ''' Sync sets CurLocation and AppSize as the resize baseline. Loc, W and H keep the bounds to
    ''' restore when Button5 leaves full screen.
    ''' </summary>
    Private CurLocation As Point
    Private AppSize As Point
    Dim Loc As Point
    Dim W, H As Integer
    Dim bb As Boolean
    Private Sub Sync()
        CurLocation = Cursor.Position
        ' The baseline is the form's size, the one Resize_Tick sets, taken at the same moment as the
        ' cursor position, so both halves of the resize delta refer to the same press.
        AppSize = Me.ParentForm.Size
    End Sub

#End Region
#Region "DControls"
    Public Sub Active()
    End Sub
#End Region

#Region "Skin Logic"
    Private Sub Skin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' XtraControls is hidden and slid toward Top 40 here. DControls_Tick then shows it and
        ' slides it to Top 1.
        Me.XtraControls.Visible = False
        Me.DControls.Start()
        Transition.run(XtraControls, "Top", 40, New TransitionType_CriticalDamping(200))

        Me.Showloader.Start()
        Me.Panel5.Dock = DockStyle.Bottom
        ' Panel5 covers the form below the 41-pixel title strip. Anim1_Tick later collapses it to
        ' height 0, which reveals the content underneath.
        Me.Panel5.Height = Me.ParentForm.Height - 41
        ' Any exception from setting the form colour is swallowed, so the rest of loading still
        ' runs.
        Try
            Me.ParentForm.BackColor = Color.WhiteSmoke
        Catch ex As Exception

        End Try

        Me.Anim1.Start()
    End Sub

#End Region

    Private Sub Panel4_MouseEnter(sender As Object, e As EventArgs) Handles Panel4.MouseEnter

        Transition.run(Panel2, "Width", 34, New TransitionType_CriticalDamping(200))

    End Sub

    Private Sub DControls_Tick(sender As Object, e As EventArgs) Handles DControls.Tick
        Me.XtraControls.Visible = True
        Transition.run(XtraControls, "Top", 1, New TransitionType_CriticalDamping(200))

        Transition.run(Panel2, "Width", 0, New TransitionType_CriticalDamping(400))
        Transition.run(Panel4, "Height", 41, New TransitionType_CriticalDamping(400))
        ' Stopping the timer makes this entrance animation run a single time.
        DControls.Stop()

    End Sub

    Private Sub Showloader_Tick(sender As Object, e As EventArgs) Handles Showloader.Tick
        ' The title bar and the bottom strip with the resize grip, hidden in the designer, are
        ' shown once the window is up.
        Panel4.Visible = True
        Panel8.Visible = True
        Showloader.Stop()
    End Sub

    Private Sub Panel8_MouseEnter(sender As Object, e As EventArgs) Handles Panel8.MouseEnter
        Me.Button6.Visible = True
    End Sub

    Private Sub Button6_MouseDown(sender As Object, e As MouseEventArgs) Handles Button6.MouseDown
        ' The timer drives the resize while the button is held, and Sync fixes the starting cursor
        ' position and size.
        Me.Resize.Enabled = True
        Sync()
    End Sub

    Private Sub Resize_Tick(sender As Object, e As EventArgs) Handles Resize.Tick
        ' The new size is the baseline plus the cursor's travel since the press. For example, a
        ' baseline of 800x600, a press at (1000,700) and the cursor now at (1050,690) give
        ' 850x590.
        Me.ParentForm.Size = AppSize - CurLocation + Cursor.Position
        Me.ParentForm.Opacity = 0.8
    End Sub

    Private Sub Button4_MouseLeave(sender As Object, e As EventArgs) Handles Button4.MouseLeave
        Transition.run(Panel2, "Width", 0, New TransitionType_CriticalDamping(400))
    End Sub

    Private Sub Button6_MouseUp(sender As Object, e As MouseEventArgs) Handles Button6.MouseUp
        ' Restores the opacity that Resize_Tick lowered, then stops resizing and hides the grip
        ' until Panel8 is entered again.
        Me.ParentForm.Opacity = 1
        Me.Resize.Enabled = False
        Me.Button6.Visible = False
        Sync()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The form counts as full screen only when its size equals the screen bounds exactly.
        ' Otherwise its location and size go into Loc, W and H, overwriting earlier saved bounds,
        ' before it grows from (0,0).
        If Me.ParentForm.Size = My.Computer.Screen.Bounds.Size Then
            Me.ParentForm.Location = Loc
            Transition.run(Me.ParentForm, "Width", W, New TransitionType_Deceleration(150))
            Transition.run(Me.ParentForm, "Height", H, New TransitionType_Deceleration(150))

        Else
            Loc = Me.ParentForm.Location

            W = Me.ParentForm.Width
            H = Me.ParentForm.Height
            Me.ParentForm.Location = New Point(0, 0)
            Transition.run(Me.ParentForm, "Width", My.Computer.Screen.Bounds.Width, New TransitionType_Acceleration(150))
            Transition.run(Me.ParentForm, "Height", My.Computer.Screen.Bounds.Height, New TransitionType_Acceleration(150))

        End If
    End Sub

    Private Sub Anim1_Tick(sender As Object, e As EventArgs) Handles Anim1.Tick
        Transition.run(Panel5, "Height", 0, New TransitionType_CriticalDamping(600))
        Transition.run(Panel8, "BackColor", Color.White, New TransitionType_EaseInEaseOut(400))
        Transition.run(Panel5, "BackColor", Color.White, New TransitionType_EaseInEaseOut(400))
        ' Anim1 keeps running until SpawnCtrls_Tick stops it.
        Me.SpawnCtrls.Start()
    End Sub

    Private Sub SpawnCtrls_Tick(sender As Object, e As EventArgs) Handles SpawnCtrls.Tick
        f.Visible = True
        f.Dock = DockStyle.Fill
        ' Newframe and the button handlers cast XFeed.Controls(0) to Framework, so they rely on f
        ' being the first control there. Chatmode clears XFeed.
        Me.XFeed.Controls.Add(f)
        Me.Anim1.Stop()
        Application.DoEvents()
        Application.DoEvents()
        Me.SpawnCtrls.Stop()

    End Sub

    Public Function Frameoff()
        f.Visible = False
        Return Nothing
    End Function
    Public Function Frameon()
        f.Visible = True
        Return Nothing
    End Function
    Public Function GetFeed()
        Return_1.Visible = False
        Return Nothing
    End Function
    Public Function errorevent()
        ' errorevent and getreply both open f.Panel8 to 75 and f.Panel1 to 122. They differ only
        ' in the text they show.
        f.Label1.Text = "Sorry i can`t proccess that query at the moment"
        Transition.run(f.Panel8, "Height", 75, New TransitionType_CriticalDamping(400))
        Transition.run(f.Panel1, "Height", 122, New TransitionType_CriticalDamping(400))

        Return Nothing
    End Function
    Public Function getreply()
        ' The reply is read from My.Settings.c_ans, so that setting must hold the answer before
        ' this is called.
        f.Label1.Text = My.Settings.c_ans
        Transition.run(f.Panel8, "Height", 75, New TransitionType_CriticalDamping(400))
        Transition.run(f.Panel1, "Height", 122, New TransitionType_CriticalDamping(400))
        f.Label1.Text = My.Settings.c_ans

        Return Nothing
    End Function
    Public Function LoadGif()
        f.LdGif.Visible = True
        Return Nothing
    End Function
    Public Function offGif()
        f.LdGif.Visible = False
        Return Nothing
    End Function
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.ParentForm.Close()
    End Sub
    Public Function RemovApp()
        ' RemovApp and Redraw detach the AppFramework and AppDrawer instances that Newframe and
        ' Button3_Click add. Then showmain_frame restores f's main view.
        f.Controls.Remove(i)
        f.Frame.BackColor = Color.White
        f.showmain_frame()

        Return Nothing
    End Function
    Public Function Redraw()

        f.Controls.Remove(a)

        f.showmain_frame()

        Return Nothing
    End Function
    Public Function RemoveSpeak()
        f.Removespeak()

        f.showmain_frame()

        Return Nothing
    End Function

    Public Function Newframe()
        ' Hides f's Frame and lays i over f at the parent form's size. RemovApp reverses this.
        CType(XFeed.Controls(0), Framework).Frame.Visible = False
        CType(XFeed.Controls(0), Framework).Controls.Add(i)
        i.Location = New Point(0, 0)
        i.Size = Me.ParentForm.Size
        i.Lift()
        Transition.run(i.Panel3, "BackColor", Color.White, New TransitionType_EaseInEaseOut(400))

        ' Panel8 takes Panel4's current colour so the bottom strip matches the title bar.
        Transition.run(Panel8, "BackColor", Panel4.BackColor, New TransitionType_EaseInEaseOut(400))

        Return Nothing
    End Function


#Region "app"
    Private Sub Button3_Click(sender As Object, e As EventArgs)

        CType(XFeed.Controls(0), Framework).Controls.Add(a)
        CType(XFeed.Controls(0), Framework).Frame.Visible = False
        a.Location = New Point(0, 0)
        ' a is sized to this control, whereas Newframe sizes i to the parent form.
        a.Size = Me.Size

        a.draw()
    End Sub

#End Region
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Transition.run(Panel4, "BackColor", Color.FromArgb(30, 53, 66), New TransitionType_EaseInEaseOut(400))
        Try
            ' If XFeed holds no Framework, the exception is swallowed and the handler goes on.
            CType(XFeed.Controls(0), Framework).Visible = True
        Catch ex As Exception

        End Try

        Return_1.Visible = False
        ' Slides Panel3 to 30 pixels below this control's bottom edge.
        Transition.run(Panel3, "Top", Me.Height + 30, New TransitionType_Acceleration(500))

        ' RemovApp is called on the Skin at Main_f.Controls(0), not on Me, so that control must be
        ' a Skin.
        CType(Main_f.Controls(0), Skin).RemovApp()
    End Sub

    Private Sub Return_1_Load(sender As Object, e As EventArgs)

    End Sub


End Class
