' Stands in for MsGraph.Client (Microsoft 365 mail through Graph): no sign-in service is rebuilt, so getting a token and sending fail plainly.
Namespace MsGraph.Client

    Public Class ClientIdentity
        Public Property TenantId As String
        Public Property ClientId As String
        Public Property ClientSecret As String
    End Class

    Public Class AccessToken
        Public Property AccessToken As String
    End Class

    Public Class IdentityFunctions
        Public Shared Function GetAccessToken(identity As ClientIdentity) As AccessToken
            Throw New NotSupportedException("Microsoft 365 sign-in is not available here (tenant " & identity?.TenantId & "); use SMTP.")
        End Function
    End Class

    Public Class GraphFunctions
        Public Shared Sub SendMail(mimeMessage As Byte(), user As String, accessToken As String)
            Throw New NotSupportedException("Microsoft 365 mail is not available here; use SMTP.")
        End Sub
    End Class

End Namespace
