' Stand-in for the DevExpress control suite (commercial, not served here): the few members src/
' uses. XtraForm is a plain Form whose FormBorderEffect is only stored; XtraTabControl is a plain
' TabControl with SelectedTabPage.

Namespace DevExpress.XtraEditors

    Public Enum FormBorderEffect
        [Default]
        None
        Shadow
        Glow
    End Enum

    Public Class XtraForm
        Inherits Form

        ' Stored only; the window frame is left as it is.
        Public Property FormBorderEffect As FormBorderEffect = FormBorderEffect.Default
    End Class

End Namespace

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl

        ' The selected page (Nothing when none is selected or it is not an XtraTabPage).
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
    End Class

End Namespace
