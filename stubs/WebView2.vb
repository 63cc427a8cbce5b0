' Stand-in for the WebView2 control off Windows: keeps what it is given, draws nothing.
Namespace Global.Microsoft.Web.WebView2.WinForms
    Public Class WebView2
        Inherits Control
        Public Property CreationProperties As CoreWebView2CreationProperties
        Public Property Source As Uri
    End Class

    Public Class CoreWebView2CreationProperties
        Public Property UserDataFolder As String
    End Class
End Namespace

Namespace Global.Microsoft.Web.WebView2.Core
End Namespace
