Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Partial Public Class Form1

    ' Server-certificate checks the Sistema TS calls install before each request: like AccettaTutto,
    ' a certificate is accepted only when it shows no policy error.

    Public Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        ' Returns True only when the policy errors are None, so a name mismatch, a chain error or
        ' a missing certificate makes the TLS handshake fail; sender, certificate and chain are
        ' never read.
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Same single test as ValidateServerCertificate, kept as a separate method, so changing one of
    ''' these four methods leaves the other three as they are.
    ''' </summary>
    Public Function ValidateRemoteCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    Public Function ValidateRemoteCertificate2(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Identical test again; each of the four methods returns the same result for the same policy
    ''' errors.
    ''' </summary>
    Public Function ValidateRemoteCertRettificaMalattia(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

End Class
