' Selects certificates from an X509Store by issuer and an optional friendly name. Search lets the
' store filter by issuer, keeps the certificates MatchByName accepts, and sorts by NotAfter so the
' latest expiry comes first. GetEnumerable supplies the typed sequence the LINQ query needs.
Imports System.Security.Cryptography.X509Certificates

Public Module X509StoreExtensions

    Public Function Search(aStore As X509Store, issuerName As String, Optional certificateName As String = Nothing, Optional validOnly As Boolean = False) As List(Of X509Certificate2)
        Dim result As List(Of X509Certificate2) = Nothing
        Try
            result = (From c In GetEnumerable(aStore.Certificates.Find(X509FindType.FindByIssuerName, issuerName, validOnly))
                      Where MatchByName(c, certificateName)
                      Select c
                      Order By c?.NotAfter Descending).ToList()
        Catch ex As Exception
        End Try
        ' Exceptions in the query are swallowed, so a failure ends up here just like an empty
        ' result. In both cases the whole store is returned, unfiltered and unsorted.
        If result Is Nothing OrElse result.Count = 0 Then
            result = New List(Of X509Certificate2)(GetEnumerable(aStore.Certificates))
        End If
        Return result
    End Function

    Public Function MatchByName(certificate As X509Certificate2, Optional certificateName As String = Nothing) As Boolean
        ' Case-insensitive, through ToUpper on both sides. A null or empty name accepts every
        ' certificate.
        If Not String.IsNullOrEmpty(certificateName) Then
            If certificate.FriendlyName.ToUpper() = certificateName.ToUpper() Then
                Return True
            End If
        Else
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same test as MatchByName, but returns the certificate or Nothing instead of a Boolean.
    ''' </summary>
    Public Function GetMatchByName(certificate As X509Certificate2, Optional certificateName As String = Nothing) As X509Certificate2
        If Not String.IsNullOrEmpty(certificateName) Then
            If certificate.FriendlyName.ToUpper() = certificateName.ToUpper() Then
                Return certificate
            Else
                Return Nothing
            End If
        Else
            Return certificate
        End If
    End Function

    Public Iterator Function GetEnumerable(aCollection As X509Certificate2Collection) As IEnumerable(Of X509Certificate2)
        For Each c As X509Certificate2 In aCollection
            Yield c
        Next
    End Function

End Module
