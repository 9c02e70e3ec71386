Imports Prinevia.QuickORM
''' <summary>
''' Mail settings of one branch. GetMailSettings fills them from the branch row; they are then
''' either used directly by SendMailWithSettings or copied into an EwMailClient.
''' </summary>
Public Class EwMailSettings
    Public Property MailServerType As Integer
    Public Property MailApplicationId As String
    Public Property SmtpServer As String
    ''' <summary>
    ''' The default port 25 remains only when no branch row is found.
    ''' </summary>
    Public Property SmtpPort As Integer = 25
    Public Property Username As String
    Public Property Password As String
    Public Property Domain As String
    Public Property MailFrom As String
    Public Property MailFromName As String
    Public Property EnableSSL As Boolean
    Public Property IgnoreCertificateErrors As Boolean = False
    ''' <summary>
    ''' Display form of the sender: name "Sales" with address X gives "Sales [X]"; without a name,
    ''' only the address is returned.
    ''' </summary>
    Public ReadOnly Property MailFromCombined As String
        Get
            If Not String.IsNullOrEmpty(MailFromName) Then
                Return MailFromName & " [" & MailFrom & "]"
            Else
                Return MailFrom
            End If

        End Get
    End Property
    ''' <summary>
    ''' Opens and disposes its own context for the single read.
    ''' </summary>
    Public Shared Function GetMailSettings(connectionString As String, filiaalnr As Integer) As EwMailSettings
        Using db As New ExtDbContext(connectionString)
            Return GetMailSettings(db, filiaalnr)
        End Using
    End Function
    Public Shared Function GetMailSettings(db As IDbContext, filiaalnr As Integer) As EwMailSettings
        Dim cfg As New EwMailSettings
        Dim row = DboBdrnaamRow.GetById(db, filiaalnr)
        ' Without a row, the defaults are returned rather than Nothing, so callers always get an
        ' object.
        If row IsNot Nothing Then
            cfg.MailServerType = row.bdr_MailServerType
            cfg.MailApplicationId = row.bdr_MailApplicationId
            cfg.SmtpServer = row.bdr_SmtpServer
            cfg.SmtpPort = row.bdr_SmtpPort
            cfg.Username = row.bdr_SmtpUser
            cfg.Password = row.bdr_SmtpPassword
            cfg.Domain = row.bdr_SmtpDomain
            cfg.MailFrom = row.bdr_Email
            cfg.MailFromName = row.bdr_Filiaalnaam
            cfg.EnableSSL = row.bdr_SmtpSSL
            cfg.IgnoreCertificateErrors = row.bdr_SmtpIgnoreCertificateErrors
        End If
        Return cfg
    End Function
    Private Shared ReadOnly CertCallbackLock As New Object()
    Public Shared Sub SendMailWithSettings(mailCfg As EwMailSettings, msg As Net.Mail.MailMessage)
        Using smtp As New Net.Mail.SmtpClient()
            smtp.Host = mailCfg.SmtpServer
            smtp.Port = mailCfg.SmtpPort
            smtp.EnableSsl = mailCfg.EnableSSL

            ' Auth
            If Not String.IsNullOrEmpty(mailCfg.Username) And Not String.IsNullOrEmpty(mailCfg.Password) Then
                If Not String.IsNullOrEmpty(mailCfg.Domain) Then
                    smtp.UseDefaultCredentials = False
                    smtp.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                    smtp.Credentials = New Net.NetworkCredential(mailCfg.Username, mailCfg.Password, mailCfg.Domain)
                Else
                    smtp.UseDefaultCredentials = False
                    smtp.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                    smtp.Credentials = New Net.NetworkCredential(mailCfg.Username, mailCfg.Password)
                End If
            End If

            ' The validation callback is process-wide, so sends through here are serialized. The
            ' previous callback is restored in Finally even when Send fails.
            SyncLock CertCallbackLock
                Dim previousCallback As Net.Security.RemoteCertificateValidationCallback = Net.ServicePointManager.ServerCertificateValidationCallback
                If smtp.EnableSsl AndAlso mailCfg.IgnoreCertificateErrors Then
                    Net.ServicePointManager.ServerCertificateValidationCallback =
                        Function(sender As Object, cert As Security.Cryptography.X509Certificates.X509Certificate, chain As Security.Cryptography.X509Certificates.X509Chain, errors As Net.Security.SslPolicyErrors) As Boolean
                            ' Only connections made by this client skip validation; others go to
                            ' the previous callback or, if there is none, accept only certificates
                            ' without policy errors.
                            If sender Is smtp Then
                                Return IgnoreCertValidation(sender, cert, chain, errors)
                            End If
                            If previousCallback IsNot Nothing Then
                                Return previousCallback(sender, cert, chain, errors)
                            End If
                            Return errors = Net.Security.SslPolicyErrors.None
                        End Function
                End If
                Try
                    smtp.Send(msg)
                Finally
                    Net.ServicePointManager.ServerCertificateValidationCallback = previousCallback
                End Try
            End SyncLock
        End Using
    End Sub

    ''' <summary>
    ''' Accepts every certificate regardless of errors.
    ''' </summary>
    Private Shared Function IgnoreCertValidation(sender As Object, cert As Security.Cryptography.X509Certificates.X509Certificate, chain As Security.Cryptography.X509Certificates.X509Chain, errors As Net.Security.SslPolicyErrors) As Boolean
        Return True
    End Function

    Public Function CreateMailClient(connectionString As String, filiaalnr As Integer) As EwMailClient
        Dim mailClient As New EwMailClient(connectionString, filiaalnr) With {
            .MailServerType = MailServerType,
            .MailApplicationId = MailApplicationId,
            .Domain = Domain,
            .EnableSSL = EnableSSL,
            .IgnoreCertificateErrors = IgnoreCertificateErrors,
            .Username = Username,
            .Password = Password,
            .SmtpServer = SmtpServer
        }
        ' The port is copied only when it is positive; otherwise EwMailClient keeps its own value.
        If SmtpPort > 0 Then
            mailClient.SmtpPort = SmtpPort
        End If

        Return mailClient
    End Function
End Class
