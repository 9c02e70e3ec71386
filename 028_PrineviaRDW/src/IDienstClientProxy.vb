' Contract for a service client: endpoint URL, timeout and client certificates.
Imports System.Security.Cryptography.X509Certificates

Public Interface IDienstClientProxy
    Property Url As String
    Property Timeout As Integer
    Property ClientCertificates As X509CertificateCollection
End Interface
