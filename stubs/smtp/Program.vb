' Stand-in for the site's mail server: SMTP on localhost port 25 with STARTTLS, any login let in,
' every message printed as received. The SMTP work is done by the NuGet package SmtpServer.
Imports System.Buffers
Imports System.Net
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports SmtpServer
Imports SmtpServer.Authentication
Imports SmtpServer.ComponentModel
Imports SmtpServer.Protocol
Imports SmtpServer.Storage

Module Program
    Sub Main()
        Dim certificate = X509Certificate2.CreateFromPemFile("cert.pem", "key.pem")
        Dim options = New SmtpServerOptionsBuilder().ServerName("localhost").Endpoint(
            Sub(e) e.Endpoint(New IPEndPoint(IPAddress.Loopback, 25)).Certificate(certificate).SupportedSslProtocols(SslProtocols.None)).Build()
        Dim services As New ServiceProvider
        services.Add(New PrintingStore)
        services.Add(New DelegatingUserAuthenticator(Function(user As String, password As String) True))
        Call New SmtpServer.SmtpServer(options, services).StartAsync(CancellationToken.None).Wait()
    End Sub
End Module

Class PrintingStore
    Inherits MessageStore

    Public Overrides Function SaveAsync(context As ISessionContext, transaction As IMessageTransaction, buffer As ReadOnlySequence(Of Byte), cancellationToken As CancellationToken) As Task(Of SmtpResponse)
        Console.WriteLine(System.Text.Encoding.UTF8.GetString(buffer.ToArray()))
        Return Task.FromResult(SmtpResponse.Ok)
    End Function
End Class
