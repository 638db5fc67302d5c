<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ritawidinterface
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ritawidinterface))
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.p4 = New System.Windows.Forms.PictureBox()
        Me.Active = New System.Windows.Forms.Timer(Me.components)
        Me.Jump = New System.Windows.Forms.Timer(Me.components)
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'p2
        '
        Me.p2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p2.BackgroundImage = CType(resources.GetObject("p2.BackgroundImage"), System.Drawing.Image)
        Me.p2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p2.Location = New System.Drawing.Point(384, 102)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(11, 11)
        Me.p2.TabIndex = 0
        Me.p2.TabStop = False
        '
        'p3
        '
        Me.p3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p3.BackgroundImage = CType(resources.GetObject("p3.BackgroundImage"), System.Drawing.Image)
        Me.p3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p3.Location = New System.Drawing.Point(320, 101)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(11, 11)
        Me.p3.TabIndex = 1
        Me.p3.TabStop = False
        '
        'p1
        '
        Me.p1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p1.BackgroundImage = CType(resources.GetObject("p1.BackgroundImage"), System.Drawing.Image)
        Me.p1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p1.Location = New System.Drawing.Point(353, 91)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(11, 11)
        Me.p1.TabIndex = 2
        Me.p1.TabStop = False
        '
        'p4
        '
        Me.p4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.p4.BackgroundImage = CType(resources.GetObject("p4.BackgroundImage"), System.Drawing.Image)
        Me.p4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p4.Location = New System.Drawing.Point(418, 89)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(11, 11)
        Me.p4.TabIndex = 3
        Me.p4.TabStop = False
        '
        'Active
        '
        Me.Active.Interval = 1800
        '
        'Jump
        '
        Me.Jump.Interval = 200
        '
        'ritawidinterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.p2)
        Me.Name = "ritawidinterface"
        Me.Size = New System.Drawing.Size(742, 198)
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents p3 As System.Windows.Forms.PictureBox
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents Active As System.Windows.Forms.Timer
    Friend WithEvents Jump As System.Windows.Forms.Timer

End Class
