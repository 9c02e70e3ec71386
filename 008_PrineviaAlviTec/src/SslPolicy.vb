' Certificate policy that accepts a server certificate only when the framework reports problem
' code zero.
Imports System.Net
Public Class SslPolicy
    Implements System.Net.ICertificatePolicy

    Public Function CheckValidationResult(ByVal srvPoint As System.Net.ServicePoint, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal request As System.Net.WebRequest, ByVal certificateProblem As Integer) As Boolean Implements System.Net.ICertificatePolicy.CheckValidationResult
        ' Any nonzero problem code makes this return False, so the certificate is rejected.
        Return certificateProblem = 0
    End Function

End Class
