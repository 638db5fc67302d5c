<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinSkin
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
        Me.T = New System.Windows.Forms.Panel()
        Me.Omnibox = New System.Windows.Forms.TextBox()
        Me.LoadStrip = New System.Windows.Forms.Panel()
        Me.LT = New System.Windows.Forms.Panel()
        Me.RP = New System.Windows.Forms.Panel()
        Me.HistList = New System.Windows.Forms.ListBox()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.ProgBar = New System.Windows.Forms.Timer(Me.components)
        Me.T.SuspendLayout()
        Me.RP.SuspendLayout()
        Me.SuspendLayout()
        '
        'T
        '
        Me.T.BackColor = System.Drawing.Color.WhiteSmoke
        Me.T.Controls.Add(Me.Omnibox)
        Me.T.Controls.Add(Me.LoadStrip)
        Me.T.Dock = System.Windows.Forms.DockStyle.Top
        Me.T.Location = New System.Drawing.Point(0, 0)
        Me.T.Name = "T"
        Me.T.Size = New System.Drawing.Size(941, 40)
        Me.T.TabIndex = 0
        '
        'Omnibox
        '
        Me.Omnibox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Omnibox.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.Omnibox.Location = New System.Drawing.Point(10, 7)
        Me.Omnibox.Name = "Omnibox"
        Me.Omnibox.Size = New System.Drawing.Size(921, 27)
        Me.Omnibox.TabIndex = 0
        '
        'LoadStrip
        '
        Me.LoadStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LoadStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LoadStrip.Location = New System.Drawing.Point(0, 37)
        Me.LoadStrip.Name = "LoadStrip"
        Me.LoadStrip.Size = New System.Drawing.Size(941, 3)
        Me.LoadStrip.TabIndex = 1
        Me.LoadStrip.Visible = False
        '
        'LT
        '
        Me.LT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LT.Dock = System.Windows.Forms.DockStyle.Left
        Me.LT.Location = New System.Drawing.Point(0, 40)
        Me.LT.Name = "LT"
        Me.LT.Size = New System.Drawing.Size(0, 612)
        Me.LT.TabIndex = 1
        '
        'RP
        '
        Me.RP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RP.Controls.Add(Me.HistList)
        Me.RP.Dock = System.Windows.Forms.DockStyle.Right
        Me.RP.Location = New System.Drawing.Point(941, 40)
        Me.RP.Name = "RP"
        Me.RP.Size = New System.Drawing.Size(0, 612)
        Me.RP.TabIndex = 2
        '
        'HistList
        '
        Me.HistList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HistList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistList.Name = "HistList"
        Me.HistList.TabIndex = 0
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 40)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Size = New System.Drawing.Size(941, 612)
        Me.XtraTabControl1.TabIndex = 3
        '
        'ProgBar
        '
        Me.ProgBar.Interval = 600
        '
        'WinSkin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.RP)
        Me.Controls.Add(Me.LT)
        Me.Controls.Add(Me.T)
        Me.Name = "WinSkin"
        Me.Size = New System.Drawing.Size(941, 652)
        Me.T.ResumeLayout(False)
        Me.T.PerformLayout()
        Me.RP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents T As System.Windows.Forms.Panel
    Friend WithEvents Omnibox As System.Windows.Forms.TextBox
    Friend WithEvents LoadStrip As System.Windows.Forms.Panel
    Friend WithEvents LT As System.Windows.Forms.Panel
    Friend WithEvents RP As System.Windows.Forms.Panel
    Friend WithEvents HistList As System.Windows.Forms.ListBox
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents ProgBar As System.Windows.Forms.Timer
End Class
