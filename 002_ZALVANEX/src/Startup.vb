' OWIN startup entry point that hands all pipeline setup to ConfigureAuth.
Imports Owin

Partial Public Class Startup
    Public Sub Configuration(app As IAppBuilder)
        ConfigureAuth(app)
    End Sub
End Class
