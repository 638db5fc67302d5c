<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ldr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ldr))
        Me.Raise1 = New System.Windows.Forms.Timer(Me.components)
        Me.Raise2 = New System.Windows.Forms.Timer(Me.components)
        Me.Raise3 = New System.Windows.Forms.Timer(Me.components)
        Me.pn1 = New System.Windows.Forms.Panel()
        Me.Lift = New System.Windows.Forms.Timer(Me.components)
        Me.Lift2 = New System.Windows.Forms.Timer(Me.components)
        Me.Life = New System.Windows.Forms.Timer(Me.components)
        Me.StartRec = New System.Windows.Forms.Timer(Me.components)
        Me.Detected = New System.Windows.Forms.Timer(Me.components)
        Me.FixAign = New System.Windows.Forms.Timer(Me.components)
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.pn1.SuspendLayout()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Raise1
        '
        Me.Raise1.Interval = 1
        '
        'Raise2
        '
        Me.Raise2.Interval = 1
        '
        'Raise3
        '
        Me.Raise3.Interval = 1
        '
        'pn1
        '
        Me.pn1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pn1.Controls.Add(Me.p1)
        Me.pn1.Controls.Add(Me.p2)
        Me.pn1.Controls.Add(Me.p3)
        Me.pn1.Location = New System.Drawing.Point(122, 96)
        Me.pn1.Name = "pn1"
        Me.pn1.Size = New System.Drawing.Size(133, 314)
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
        'FixAign
        '
        Me.FixAign.Interval = 1600
        '
        'p1
        '
        Me.p1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p1.BackgroundImage = CType(resources.GetObject("p1.BackgroundImage"), System.Drawing.Image)
        Me.p1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p1.Location = New System.Drawing.Point(33, 130)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(10, 10)
        Me.p1.TabIndex = 0
        Me.p1.TabStop = False
        '
        'p2
        '
        Me.p2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p2.BackgroundImage = CType(resources.GetObject("p2.BackgroundImage"), System.Drawing.Image)
        Me.p2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p2.Location = New System.Drawing.Point(65, 130)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(10, 10)
        Me.p2.TabIndex = 1
        Me.p2.TabStop = False
        '
        'p3
        '
        Me.p3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p3.BackgroundImage = CType(resources.GetObject("p3.BackgroundImage"), System.Drawing.Image)
        Me.p3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p3.Location = New System.Drawing.Point(97, 130)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(10, 10)
        Me.p3.TabIndex = 2
        Me.p3.TabStop = False
        '
        'ldr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.pn1)
        Me.Name = "ldr"
        Me.Size = New System.Drawing.Size(381, 435)
        Me.pn1.ResumeLayout(False)
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents p1 As PictureBox
    Friend WithEvents p2 As PictureBox
    Friend WithEvents p3 As PictureBox
    Friend WithEvents Raise1 As Timer
    Friend WithEvents Raise2 As Timer
    Friend WithEvents Raise3 As Timer
    Friend WithEvents pn1 As Panel
    Friend WithEvents Lift As Timer
    Friend WithEvents Lift2 As Timer
    Friend WithEvents Life As Timer
    Friend WithEvents StartRec As Timer
    Friend WithEvents Detected As Timer
    Friend WithEvents FixAign As Timer
End Class
