''' <summary>
''' Shows a snapshot of the screen in PictureBox1.
''' </summary>
Public Class Paint
End Class
