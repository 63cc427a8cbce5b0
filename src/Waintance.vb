Imports Microsoft.Web.WebView2.WinForms

Public Class Waintance
    Inherits UserControl
    Friend WebView21 As New WebView2 With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.Add(WebView21)
    End Sub

    Public Sub Initiate()
        ' Name must be set first because it picks the profile folder Sessions\Name, and creation
        ' properties must precede Source, since setting Source starts the browser.
        WebView21.CreationProperties = New CoreWebView2CreationProperties With {
            .UserDataFolder = IO.Path.Combine(Application.StartupPath, "Sessions", Name)}
        WebView21.Source = New Uri("https://web.whatsapp.com/")
    End Sub
End Class
