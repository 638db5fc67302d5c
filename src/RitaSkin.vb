' Hosts the parent form's custom chrome and feed area: Panel4 acts as a draggable title bar,
' Button6 resizes, Button5 toggles full-screen size and Button4 closes. On load, the DControls,
' Anim1 and SpawnCtrls timers run a short animation and then add the shared Framework instance f
' to XFeed. Several public members act on f and on the app and drawer controls i and a: they show
' replies or errors, toggle the loading image and swap views. Newframe and Button3_Click expect
' XFeed.Controls(0) to be a Framework, so they need SpawnCtrls to have run and Chatmode not to
' have cleared XFeed since.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Media
Imports System.Drawing.Drawing2D
Imports CefSharp
Imports CefSharp.WinForms
Imports WolframAlphaNET
Imports Skybound.Gecko
Imports System.Speech.Synthesis
Imports Transitions

Public Class RitaSkin

    ''' <summary>
    ''' Fades Panel4 back to its dark default colour over 400 ms, undoing tints set by Newframe or
    ''' Button1_Click.
    ''' </summary>
    Public Function RevertSkinColor()
        Transition.run(Panel4, "BackColor", System.Drawing.Color.FromArgb(26, 36, 40), New TransitionType_EaseInEaseOut(400))
    End Function
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer
    ''' <summary>
    ''' Stores the cursor's offset from the form's corner, so the form keeps its place under the
    ''' cursor. For example, with the form's left edge at 100 and the cursor at 150, mousex is 50;
    ''' moving the cursor to 300 puts the left edge at 250.
    ''' </summary>
    Private Sub Panel4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.ParentForm.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.ParentForm.Top
    End Sub

    Private Sub Panel4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseMove
        If drag Then
            Me.ParentForm.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.ParentForm.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub Panel4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseUp
        drag = False
    End Sub
    Public Sub Chatmode()
        XFeed.Controls.Clear()
        XtraControls.Visible = False
    End Sub
#Region " Resize Form "
    ''' <summary>
    ''' Both hold the state captured by Sync when a resize starts: the cursor position and the
    ''' control's size at that moment.
    ''' </summary>
    Private CurLocation, AppSize As Point
    'Resize Form
    Private Sub Sync()
        CurLocation = Cursor.Position
        AppSize = Me.Size
    End Sub
    Public Sub Active()

    End Sub
    Dim f As New Framework
    Dim i As New AppFramework
    Dim a As New AppDrawer
    Dim s As New Speak
    Dim bb As Boolean

    ''' <summary>
    ''' Hides the controls and starts the timers. Panel5 begins as a bottom-docked cover 41 pixels
    ''' shorter than the form, and Anim1_Tick later shrinks it to 0. Setting the parent's back
    ''' colour is wrapped in Try, so a failure there is ignored and loading continues.
    ''' </summary>
    Private Sub Skin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        XtraControls.Visible = False
        DControls.Start()

        Transition.run(XtraControls, "Top", 40, New TransitionType_CriticalDamping(200))
        Showloader.Start()

        Panel5.Dock = DockStyle.Bottom
        Panel5.Height = Me.ParentForm.Height - 41
        Try
            Me.ParentForm.BackColor = Color.WhiteSmoke
        Catch ex As Exception

        End Try

        Anim1.Start()


    End Sub

    Private Sub Panel4_MouseEnter(sender As Object, e As EventArgs) Handles Panel4.MouseEnter
        Transition.run(Panel2, "Width", 34, New TransitionType_CriticalDamping(200))
    End Sub

    ''' <summary>
    ''' Runs once, because it stops its own timer. It reveals XtraControls, slides them from 40 up
    ''' to 1, collapses Panel2 and sets Panel4 to the 41-pixel title-bar height.
    ''' </summary>
    Private Sub DControls_Tick(sender As Object, e As EventArgs) Handles DControls.Tick
        XtraControls.Visible = True
        Transition.run(XtraControls, "Top", 1, New TransitionType_CriticalDamping(200))
        Transition.run(Panel2, "Width", 0, New TransitionType_CriticalDamping(400))
        Transition.run(Panel4, "Height", 41, New TransitionType_CriticalDamping(400))
        DControls.Stop()
    End Sub
#End Region
#Region " Resize Form "
    Private Sub Panel8_MouseEnter(sender As Object, e As EventArgs) Handles Panel8.MouseEnter
        Button6.Visible = True
    End Sub

    ''' <summary>
    ''' Enabling the timer starts a resize that follows the cursor. Sync fixes the starting cursor
    ''' position and size that every tick measures against.
    ''' </summary>
    Private Sub Button6_MouseDown(sender As Object, e As MouseEventArgs) Handles Button6.MouseDown
        Resize.Enabled = True
        Sync()
    End Sub
    Private Sub Resize_Tick(sender As Object, e As EventArgs) Handles Resize.Tick
        ' The new size is the starting size plus how far the cursor has moved. For example, a
        ' start size of 800x600 with the press at (1000,700) and the cursor now at (1050,720)
        ' gives 850x620.
        Me.ParentForm.Size = AppSize - CurLocation + Cursor.Position ' Set (Form1) To The New Size
        Me.ParentForm.Opacity = 0.8  ' Make The Transparency For Resizing
    End Sub
#End Region

    Private Sub Button4_MouseLeave(sender As Object, e As EventArgs) Handles Button4.MouseLeave
        Transition.run(Panel2, "Width", 0, New TransitionType_CriticalDamping(400))
    End Sub

    Private Sub Button6_MouseUp(sender As Object, e As MouseEventArgs) Handles Button6.MouseUp
        Me.ParentForm.Opacity = 1
        Resize.Enabled = False
        Button6.Visible = False
        Sync()
    End Sub


    Dim Loc As System.Drawing.Point
    Dim W, H As Integer


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Full screen is detected only by an exact size match with the screen. Loc, W and H are
        ' set only in the maximize branch, so a restore returns to the values saved at the last
        ' maximize.
        If (Me.ParentForm.Size = My.Computer.Screen.Bounds.Size) Then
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
        SpawnCtrls.Start()
    End Sub

    ''' <summary>
    ''' Adds f to XFeed only once, because this timer stops itself. It also stops Anim1 so that
    ''' Panel5's collapse is not started again.
    ''' </summary>
    Private Sub SpawnCtrls_Tick(sender As Object, e As EventArgs) Handles SpawnCtrls.Tick
        f.Visible = True
        f.Dock = DockStyle.Fill
        XFeed.Controls.Add(f)
        Anim1.Stop()
        Application.DoEvents()
        Application.DoEvents()
        SpawnCtrls.Stop()
    End Sub
    Public Function Frameoff()
        f.Visible = False
    End Function
    Public Function Frameon()
        f.Visible = True
    End Function

    Public Function GetFeed()
        Return_1.Visible = False
    End Function


    ''' <summary>
    ''' Puts a fixed message in f and expands f.Panel8 and f.Panel1 to 75 and 122, the same heights
    ''' getreply uses.
    ''' </summary>
    Public Function errorevent()
        f.Label1.Text = "Sorry i can`t proccess that query at the moment"
        Transition.run(f.Panel8, "Height", 75, New TransitionType_CriticalDamping(400))
        Transition.run(f.Panel1, "Height", 122, New TransitionType_CriticalDamping(400))
    End Function
    ''' <summary>
    ''' Shows the answer stored in My.Settings.c_ans and opens the same reply area as errorevent.
    ''' </summary>
    Public Function getreply()
        f.Label1.Text = My.Settings.c_ans
        Transition.run(f.Panel8, "Height", 75, New TransitionType_CriticalDamping(400))
        Transition.run(f.Panel1, "Height", 122, New TransitionType_CriticalDamping(400))
        f.Label1.Text = My.Settings.c_ans
    End Function
    Public Function LoadGif()
        f.LdGif.Visible = True
    End Function
    Public Function offGif()
        f.LdGif.Visible = False
    End Function


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.ParentForm.Close()
    End Sub

    Private Sub Return_1_Load(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Takes the app control i out of f, resets the frame to white and has f show its main frame
    ''' again, which undoes Newframe.
    ''' </summary>
    Public Function RemovApp()
        f.Controls.Remove(i)
        f.Frame.BackColor = Color.White
        f.showmain_frame()

    End Function
    Public Function Redraw()
        f.Controls.Remove(a)
        f.showmain_frame()
    End Function
    Public Function RemoveSpeak()
        f.Removespeak()
        f.showmain_frame()

    End Function
    Public Function Newframe()
        ' Hides the main frame and lays i over the Framework at the origin, sized to the parent
        ' form. It then tints Panel8 to match Panel4.
        DirectCast(XFeed.Controls(0), Framework).Frame.Visible = False
        DirectCast(XFeed.Controls(0), Framework).Controls.Add(i)
        i.Location = New Point(0, 0)
        i.Size = Me.ParentForm.Size
        i.Lift()
        Transition.run(i.Panel3, "BackColor", Color.White, New TransitionType_EaseInEaseOut(400))
        Transition.run(Panel8, "BackColor", Panel4.BackColor, New TransitionType_EaseInEaseOut(400))
    End Function

    ''' <summary>
    ''' Mirrors Newframe for the drawer control a, but sizes it to this control rather than the
    ''' parent form. Redraw undoes it.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        DirectCast(XFeed.Controls(0), Framework).Controls.Add(a)
        DirectCast(XFeed.Controls(0), Framework).Frame.Visible = False
        a.Location = New Point(0, 0)
        a.Size = Me.Size
        a.draw()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Any failure to find or show the Framework is ignored, and the steps that follow still
        ' run.
        Transition.run(Panel4, "BackColor", System.Drawing.Color.FromArgb(30, 53, 66), New TransitionType_EaseInEaseOut(400))
        Try
            DirectCast(XFeed.Controls(0), Framework).Visible = True
        Catch ex As Exception
        End Try
        Return_1.Visible = False
        Transition.run(Panel3, "Top", Me.Height + 30, New TransitionType_Acceleration(500))
        DirectCast(Main_f.Controls(0), Skin).RemovApp()

    End Sub
End Class
