''' <summary>
''' Shows an error message in lblError over the dimmed DimBck; closing it lifts the dimming.
''' </summary>
Public Class ErrorHandler
    Private Sub ErrorHandler_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        DimBck.Close()
    End Sub
End Class
