''' <summary>
''' Calls the vehicle lookup operation of the RV SOAP proxy against a fixed acceptance endpoint.
''' Before the call it attaches client certificates from the current user's personal store whose
''' issuer name contains "A2SP". It also rewrites the SOAP RPC attribute on raadpleegVoertuig so the
''' action and namespaces match that endpoint.
''' </summary>
Public Class TestMarc

    Sub TestRV()

        Dim tmpWS As New A2SP.RV.Backend_RvService

        tmpWS.Url = "https://rdwapiacceptatie.cartalk.nl/7.2/Soap/Rv"

        Dim store As New Security.Cryptography.X509Certificates.X509Store(Security.Cryptography.X509Certificates.StoreName.My, Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(Security.Cryptography.X509Certificates.OpenFlags.[ReadOnly])
        ' Passing True to Find returns only certificates that pass validation, so an expired or
        ' untrusted match is left out.
        For Each certificate In store.Certificates.Find(Security.Cryptography.X509Certificates.X509FindType.FindByIssuerName, "A2SP", True)
            tmpWS.ClientCertificates.Add(certificate)
        Next certificate
        ' The store is closed only after the certificates have been copied into the proxy's
        ' collection.
        store.Close()

        ' Reads the SoapRpcMethodAttribute instances from the proxy method by reflection so their
        ' action and request and response namespaces can be changed before the call.
        Dim soapRpcMethodAttributes = DirectCast(GetType(A2SP.RV.Backend_RvService).GetMethod("raadpleegVoertuig").GetCustomAttributes(GetType(Web.Services.Protocols.SoapRpcMethodAttribute), True), Web.Services.Protocols.SoapRpcMethodAttribute())
        For Each sr As Web.Services.Protocols.SoapRpcMethodAttribute In soapRpcMethodAttributes
            sr.Action = "https://rdwapiacceptatie.cartalk.nl/7.2/Soap/Rv#raadpleegVoertuig"
            sr.RequestNamespace = "https://rdwapiacceptatie.cartalk.nl/7.2/Soap/Rv"
            sr.ResponseNamespace = "https://rdwapiacceptatie.cartalk.nl/7.2/Soap/Rv"
        Next sr

        tmpWS.raadpleegVoertuig("test", "YOUR_USERNAME", "YOUR_PASSWORD", "", "GTVD74", "4574", "KI47G04")

    End Sub


End Class
