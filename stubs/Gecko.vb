' Stand-in for Skybound.Gecko (a Gecko renderer, not served here and not run here): the
' GeckoWebBrowser is a plain, empty Control.

Namespace Skybound.Gecko

    Public Class GeckoWebBrowser
        Inherits Control
    End Class

End Namespace
