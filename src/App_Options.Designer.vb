<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class App_Options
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
        Me.brs_javascript = New System.Windows.Forms.CheckBox()
        Me.brs_plugins = New System.Windows.Forms.CheckBox()
        Me.brs_webgl = New System.Windows.Forms.CheckBox()
        Me.brs_websecurity = New System.Windows.Forms.CheckBox()
        Me.brs_blockpopups = New System.Windows.Forms.CheckBox()
        Me.savepagedata = New System.Windows.Forms.CheckBox()
        Me.AutoUpdate = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Customdownloadpath = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'brs_javascript
        '
        Me.brs_javascript.Location = New System.Drawing.Point(12, 10)
        Me.brs_javascript.Name = "brs_javascript"
        Me.brs_javascript.Size = New System.Drawing.Size(300, 24)
        Me.brs_javascript.TabIndex = 0
        Me.brs_javascript.Text = "JavaScript"
        '
        'brs_plugins
        '
        Me.brs_plugins.Location = New System.Drawing.Point(12, 40)
        Me.brs_plugins.Name = "brs_plugins"
        Me.brs_plugins.Size = New System.Drawing.Size(300, 24)
        Me.brs_plugins.TabIndex = 1
        Me.brs_plugins.Text = "Plugins"
        '
        'brs_webgl
        '
        Me.brs_webgl.Location = New System.Drawing.Point(12, 70)
        Me.brs_webgl.Name = "brs_webgl"
        Me.brs_webgl.Size = New System.Drawing.Size(300, 24)
        Me.brs_webgl.TabIndex = 2
        Me.brs_webgl.Text = "WebGL"
        '
        'brs_websecurity
        '
        Me.brs_websecurity.Location = New System.Drawing.Point(12, 100)
        Me.brs_websecurity.Name = "brs_websecurity"
        Me.brs_websecurity.Size = New System.Drawing.Size(300, 24)
        Me.brs_websecurity.TabIndex = 3
        Me.brs_websecurity.Text = "Web security"
        '
        'brs_blockpopups
        '
        Me.brs_blockpopups.Location = New System.Drawing.Point(12, 130)
        Me.brs_blockpopups.Name = "brs_blockpopups"
        Me.brs_blockpopups.Size = New System.Drawing.Size(300, 24)
        Me.brs_blockpopups.TabIndex = 4
        Me.brs_blockpopups.Text = "Block popups"
        '
        'savepagedata
        '
        Me.savepagedata.Location = New System.Drawing.Point(12, 160)
        Me.savepagedata.Name = "savepagedata"
        Me.savepagedata.Size = New System.Drawing.Size(300, 24)
        Me.savepagedata.TabIndex = 5
        Me.savepagedata.Text = "Keep history"
        '
        'AutoUpdate
        '
        Me.AutoUpdate.Location = New System.Drawing.Point(12, 190)
        Me.AutoUpdate.Name = "AutoUpdate"
        Me.AutoUpdate.Size = New System.Drawing.Size(300, 24)
        Me.AutoUpdate.TabIndex = 6
        Me.AutoUpdate.Text = "Update automatically"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Download folder"
        '
        'Customdownloadpath
        '
        Me.Customdownloadpath.Location = New System.Drawing.Point(12, 245)
        Me.Customdownloadpath.Name = "Customdownloadpath"
        Me.Customdownloadpath.Size = New System.Drawing.Size(300, 20)
        Me.Customdownloadpath.TabIndex = 8
        '
        'App_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.brs_javascript)
        Me.Controls.Add(Me.brs_plugins)
        Me.Controls.Add(Me.brs_webgl)
        Me.Controls.Add(Me.brs_websecurity)
        Me.Controls.Add(Me.brs_blockpopups)
        Me.Controls.Add(Me.savepagedata)
        Me.Controls.Add(Me.AutoUpdate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Customdownloadpath)
        Me.Name = "App_Options"
        Me.Size = New System.Drawing.Size(330, 280)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents brs_javascript As System.Windows.Forms.CheckBox
    Friend WithEvents brs_plugins As System.Windows.Forms.CheckBox
    Friend WithEvents brs_webgl As System.Windows.Forms.CheckBox
    Friend WithEvents brs_websecurity As System.Windows.Forms.CheckBox
    Friend WithEvents brs_blockpopups As System.Windows.Forms.CheckBox
    Friend WithEvents savepagedata As System.Windows.Forms.CheckBox
    Friend WithEvents AutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Customdownloadpath As System.Windows.Forms.TextBox
End Class
