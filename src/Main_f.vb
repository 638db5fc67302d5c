''' <summary>
''' The Rita window: a borderless form whose first control is the Skin.
''' </summary>
Public Class Main_f
End Class
