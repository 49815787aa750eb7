' Certificate check installed process-wide through ServicePointManager: a server certificate is
' accepted only when the handshake reports no policy errors.
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Module basSSL7
    '証明書の検証用コールバック関数
    Public Function OnRemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function
End Module
