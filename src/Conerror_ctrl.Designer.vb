<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conerror_ctrl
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ritawidinterface1 = New Cyvinix.ritawidinterface()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Light", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(754, 437)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = vbCrLf & vbCrLf & "Can`t connect to the page"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(222, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(303, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "We couldn't seem to connect to the page you requested"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkGray
        Me.Label3.Location = New System.Drawing.Point(171, 204)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(426, 30)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "<address/>"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ritawidinterface1
        '
        Me.Ritawidinterface1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Ritawidinterface1.Location = New System.Drawing.Point(64, 155)
        Me.Ritawidinterface1.Name = "Ritawidinterface1"
        Me.Ritawidinterface1.Size = New System.Drawing.Size(637, 207)
        Me.Ritawidinterface1.TabIndex = 3
        '
        'Conerror_ctrl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Ritawidinterface1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Conerror_ctrl"
        Me.Size = New System.Drawing.Size(754, 437)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ritawidinterface1 As Cyvinix.ritawidinterface
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
