' Selects TLS 1.2 at application startup, ahead of the HTTPS calls the program makes.
Imports System.Net

Namespace My

    Partial Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        End Sub

    End Class

End Namespace
