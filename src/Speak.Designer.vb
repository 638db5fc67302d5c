<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Speak
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Speak))
        Me.Raise1 = New System.Windows.Forms.Timer(Me.components)
        Me.Raise2 = New System.Windows.Forms.Timer(Me.components)
        Me.Raise3 = New System.Windows.Forms.Timer(Me.components)
        Me.p4 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.Lift = New System.Windows.Forms.Timer(Me.components)
        Me.Lift2 = New System.Windows.Forms.Timer(Me.components)
        Me.Life = New System.Windows.Forms.Timer(Me.components)
        Me.StartRec = New System.Windows.Forms.Timer(Me.components)
        Me.Detected = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FixAign = New System.Windows.Forms.Timer(Me.components)
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Raise1
        '
        '
        'Raise2
        '
        Me.Raise2.Interval = 80
        '
        'Raise3
        '
        Me.Raise3.Interval = 65
        '
        'p4
        '
        Me.p4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p4.BackgroundImage = CType(resources.GetObject("p4.BackgroundImage"), System.Drawing.Image)
        Me.p4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p4.Location = New System.Drawing.Point(135, 342)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(96, 43)
        Me.p4.TabIndex = 3
        Me.p4.TabStop = False
        Me.p4.Visible = False
        '
        'p3
        '
        Me.p3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p3.BackgroundImage = CType(resources.GetObject("p3.BackgroundImage"), System.Drawing.Image)
        Me.p3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p3.Location = New System.Drawing.Point(73, 111)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(13, 13)
        Me.p3.TabIndex = 2
        Me.p3.TabStop = False
        '
        'p2
        '
        Me.p2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p2.BackgroundImage = CType(resources.GetObject("p2.BackgroundImage"), System.Drawing.Image)
        Me.p2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p2.Location = New System.Drawing.Point(41, 111)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(13, 13)
        Me.p2.TabIndex = 1
        Me.p2.TabStop = False
        '
        'p1
        '
        Me.p1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p1.BackgroundImage = CType(resources.GetObject("p1.BackgroundImage"), System.Drawing.Image)
        Me.p1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p1.Location = New System.Drawing.Point(9, 111)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(13, 13)
        Me.p1.TabIndex = 0
        Me.p1.TabStop = False
        '
        'pn1
        '
        Me.pn1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pn1.Controls.Add(Me.p1)
        Me.pn1.Controls.Add(Me.p2)
        Me.pn1.Controls.Add(Me.p3)
        Me.pn1.Location = New System.Drawing.Point(135, 192)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(96, 301)
        Me.pn1.TabIndex = 4
        '
        'Lift
        '
        Me.Lift.Interval = 900
        '
        'Lift2
        '
        Me.Lift2.Interval = 800
        '
        'Life
        '
        Me.Life.Interval = 1450
        '
        'StartRec
        '
        '
        'Detected
        '
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(381, 49)
        Me.Panel2.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(19, Byte), Integer))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(22, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(18, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FixAign
        '
        Me.FixAign.Interval = 1600
        '
        'Speak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pn1)
        Me.Controls.Add(Me.p4)
        Me.Name = "Speak"
        Me.Size = New System.Drawing.Size(381, 435)
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents p3 As System.Windows.Forms.PictureBox
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents Raise1 As System.Windows.Forms.Timer
    Friend WithEvents Raise2 As System.Windows.Forms.Timer
    Friend WithEvents Raise3 As System.Windows.Forms.Timer
    Friend WithEvents pn1 As System.Windows.Forms.Panel
    Friend WithEvents Lift As System.Windows.Forms.Timer
    Friend WithEvents Lift2 As System.Windows.Forms.Timer
    Friend WithEvents Life As System.Windows.Forms.Timer
    Friend WithEvents StartRec As System.Windows.Forms.Timer
    Friend WithEvents Detected As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FixAign As System.Windows.Forms.Timer

End Class
