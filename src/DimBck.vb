''' <summary>
''' A dark, half transparent screen behind ErrorHandler.
''' </summary>
Public Class DimBck
End Class
