''' <summary>
''' Certificate policy for web requests that accepts a server certificate only when the reported
''' problem code is zero and refuses it for any other code.
''' </summary>
Public Class AcceptAnyCertificatePolicy : Implements System.Net.ICertificatePolicy

    Public Overridable Function CheckValidationResult(ByVal srvPoint As System.Net.ServicePoint, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal request As System.Net.WebRequest, ByVal certificateProblem As Integer) As Boolean Implements System.Net.ICertificatePolicy.CheckValidationResult
        Return certificateProblem = 0
    End Function

End Class
