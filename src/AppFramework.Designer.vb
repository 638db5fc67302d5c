<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppFramework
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LiftFrame As System.Windows.Forms.Timer
    Friend WithEvents CloseFrame As System.Windows.Forms.Timer
    Friend WithEvents AddCtrl As System.Windows.Forms.Timer
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
