<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Webview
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
        Me.SubCore = New Skybound.Gecko.GeckoWebBrowser()
        Me.SubCore2 = New System.Windows.Forms.WebBrowser()
        Me.SubCore2Frame = New System.Windows.Forms.Panel()
        Me.SubCore2Frame.SuspendLayout()
        Me.SuspendLayout()
        '
        'SubCore
        '
        Me.SubCore.Dock = System.Windows.Forms.DockStyle.Top
        Me.SubCore.Location = New System.Drawing.Point(0, 0)
        Me.SubCore.Name = "SubCore"
        Me.SubCore.Size = New System.Drawing.Size(362, 0)
        Me.SubCore.TabIndex = 0
        '
        'SubCore2
        '
        Me.SubCore2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SubCore2.Location = New System.Drawing.Point(0, 0)
        Me.SubCore2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.SubCore2.Name = "SubCore2"
        Me.SubCore2.Size = New System.Drawing.Size(362, 20)
        Me.SubCore2.TabIndex = 1
        '
        'SubCore2Frame
        '
        Me.SubCore2Frame.Controls.Add(Me.SubCore2)
        Me.SubCore2Frame.Dock = System.Windows.Forms.DockStyle.Top
        Me.SubCore2Frame.Location = New System.Drawing.Point(0, 0)
        Me.SubCore2Frame.Name = "SubCore2Frame"
        Me.SubCore2Frame.Size = New System.Drawing.Size(362, 0)
        Me.SubCore2Frame.TabIndex = 2
        '
        'Webview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SubCore2Frame)
        Me.Controls.Add(Me.SubCore)
        Me.Name = "Webview"
        Me.Size = New System.Drawing.Size(362, 310)
        Me.SubCore2Frame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SubCore As Skybound.Gecko.GeckoWebBrowser
    Friend WithEvents SubCore2 As System.Windows.Forms.WebBrowser
    Friend WithEvents SubCore2Frame As System.Windows.Forms.Panel

End Class
