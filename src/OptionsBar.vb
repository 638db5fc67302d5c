''' <summary>
''' A small bar shown after each page title, with the title it was given.
''' </summary>
Public Class OptionsBar
    Public Property ct As String
        Get
            Return Label1.Text
        End Get
        Set(value As String)
            Label1.Text = value
        End Set
    End Property

    Public Function TerminateForm()
        Me.Hide()
    End Function
End Class
