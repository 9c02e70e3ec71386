' Sends an EwMailMessage either over SMTP with MailKit or through the MsGraph.Client functions,
' depending on MailServerType. Send validates the message, maps the sender and the To, Bcc and Cc
' lists to MimeKit mailboxes, builds body and attachments, then connects and sends. `stap` is
' advanced after each stage so an error report shows how far it got. Errors raised after
' validation become ResultCode 100 with a message that quotes the SMTP protocol log when one was
' captured. On the MsGraph path an access token is cached through EwOptieSettings per m_filiaalnr
' and renewed once when a send fails.
Imports System.IO
Imports System.Net
Imports System.Text

Imports MailKit
Imports MailKit.Net.Smtp
Imports MimeKit


Public Class EwMailClient

    ''' <summary>
    ''' Values of MailServerType. Any other value builds the message but sends nothing, and the
    ''' validation result is returned unchanged.
    ''' </summary>
    Private Const MAILSERVERTYPE_SMTP As Integer = 0
    Private Const MAILSERVERTYPE_MICROSOFT365 As Integer = 1

    ''' <summary>
    ''' Both fields are used only by GetMicrosoftAccessToken, to read and store the cached token for
    ''' this m_filiaalnr.
    ''' </summary>
    Private ReadOnly m_connectionString As String
    Private ReadOnly m_filiaalnr As Integer

    Public Property MailServerType As Integer
    Public Property MailApplicationId As String
    Public Property EnableSSL As Boolean
    ''' <summary>
    ''' When True, the SMTP path accepts any server certificate because the validation callback
    ''' always returns True.
    ''' </summary>
    Public Property IgnoreCertificateErrors As Boolean = False

    Public Property SmtpServer As String
    Public Property SmtpPort As Integer = 25

    ''' <summary>
    ''' On the MsGraph path Domain becomes the tenant id, Password the client secret and Username
    ''' the sending mailbox. On SMTP they are used for authentication.
    ''' </summary>
    Public Property Username As String
    Public Property Password As String
    Public Property Domain As String

    Public Sub New(connectionString As String, filiaalnr As Integer)
        m_connectionString = connectionString
        m_filiaalnr = filiaalnr
    End Sub

    Public Function Send(message As EwMailMessage) As EwMailResult
        ' A non-zero ResultCode from validation skips all sending, and that result is returned as
        ' it is.
        Dim result As EwMailResult = message.Validate()

        Dim stap As Integer = 0

        ' Receives the SMTP conversation from ProtocolLogger so the catch block can quote it in
        ' the error message.
        Using softInMem As New MemoryStream()
            If (result.ResultCode = 0) Then
                Try
                    Dim mimeMessage As New MimeMessage()
                    ' Without a display name the address doubles as the display name. Recipients,
                    ' Bcc and CC below follow the same rule.
                    If (Not String.IsNullOrEmpty(message.From.DisplayName)) Then
                        mimeMessage.From.Add(New MailboxAddress(message.From.DisplayName, message.From.Address))
                    Else
                        mimeMessage.From.Add(New MailboxAddress(message.From.Address, message.From.Address))
                    End If

                    stap = 1

                    ' stap is 1 while To recipients are mapped, 2 during Bcc and 3 during CC, so
                    ' an error with stap 2 means a Bcc entry failed.
                    For Each mailRecipient In message.Recipients
                        Dim mimeRecipient As MailboxAddress
                        If (Not String.IsNullOrEmpty(mailRecipient.DisplayName)) Then
                            mimeRecipient = New MailboxAddress(mailRecipient.DisplayName, mailRecipient.Address)
                        Else
                            mimeRecipient = New MailboxAddress(mailRecipient.Address, mailRecipient.Address)
                        End If
                        mimeMessage.To.Add(mimeRecipient)
                    Next

                    stap = 2

                    For Each mailRecipient In message.Bcc
                        Dim mimeRecipient As MailboxAddress
                        If (Not String.IsNullOrEmpty(mailRecipient.DisplayName)) Then
                            mimeRecipient = New MailboxAddress(mailRecipient.DisplayName, mailRecipient.Address)
                        Else
                            mimeRecipient = New MailboxAddress(mailRecipient.Address, mailRecipient.Address)
                        End If
                        mimeMessage.Bcc.Add(mimeRecipient)
                    Next

                    stap = 3

                    For Each mailRecipient In message.CC
                        Dim mimeRecipient As MailboxAddress
                        If (Not String.IsNullOrEmpty(mailRecipient.DisplayName)) Then
                            mimeRecipient = New MailboxAddress(mailRecipient.DisplayName, mailRecipient.Address)
                        Else
                            mimeRecipient = New MailboxAddress(mailRecipient.Address, mailRecipient.Address)
                        End If
                        mimeMessage.Cc.Add(mimeRecipient)
                    Next

                    stap = 4

                    mimeMessage.Subject = message.Subject

                    Dim bodyBuilder As New BodyBuilder()
                    ' Only one body part is filled: HTML when IsBodyHtml is True, plain text
                    ' otherwise.
                    If (message.IsBodyHtml) Then
                        bodyBuilder.HtmlBody = message.Body
                    Else
                        bodyBuilder.TextBody = message.Body
                    End If

                    stap = 5

                    For Each mailAttachment As EwMailAttachment In message.Attachments
                        ' Each attachment is added by name and bytes. ToMessageBody later combines
                        ' them with the body into one MIME body.
                        bodyBuilder.Attachments.Add(mailAttachment.FileName, mailAttachment.FileBytes)
                    Next

                    stap = 6

                    mimeMessage.Body = bodyBuilder.ToMessageBody()

                    If (MailServerType = MAILSERVERTYPE_SMTP) Then
                        ' The logger writes into softInMem, which outlives this SmtpClient, so the
                        ' log can still be read after a failure.
                        Dim protocolLogger = New ProtocolLogger(softInMem)
                        Using smtpClient As New SmtpClient(protocolLogger)
                            ' Example: a SmtpPort of 0 becomes 25 here, and the new value stays in
                            ' the property for later sends.
                            If SmtpPort = 0 Then SmtpPort = 25

                            stap = 7

                            If IgnoreCertificateErrors Then
                                smtpClient.ServerCertificateValidationCallback = Function(sender, certificate, chain, sslPolicyErrors) True
                            End If

                            ' With EnableSSL, Auto lets MailKit choose the TLS mode from the port
                            ' and the server. Without it, None connects with no encryption.
                            If EnableSSL Then
                                smtpClient.Connect(SmtpServer.Trim(), SmtpPort, MailKit.Security.SecureSocketOptions.Auto)
                            Else
                                smtpClient.Connect(SmtpServer.Trim(), SmtpPort, MailKit.Security.SecureSocketOptions.None)
                            End If

                            ' Authentication runs only when both Username and Password are
                            ' non-empty. A set Domain goes into a NetworkCredential, and all
                            ' values are trimmed first.
                            If (Not String.IsNullOrEmpty(Username) And Not String.IsNullOrEmpty(Password)) Then
                                If (Not String.IsNullOrEmpty(Domain)) Then
                                    smtpClient.Authenticate(New NetworkCredential(Username.Trim(), Password.Trim(), Domain.Trim()))
                                Else
                                    smtpClient.Authenticate(Username.Trim(), Password.Trim())
                                End If
                            End If

                            stap = 8

                            smtpClient.Send(mimeMessage)

                            stap = 9

                            ' Disconnect(True) sends QUIT before closing, so the server ends the
                            ' session cleanly.
                            smtpClient.Disconnect(True)
                            smtpClient.Dispose()
                        End Using
                    ElseIf (MailServerType = MAILSERVERTYPE_MICROSOFT365) Then
                        Dim clientIdentity As New MsGraph.Client.ClientIdentity()
                        clientIdentity.TenantId = Domain
                        clientIdentity.ClientId = MailApplicationId
                        clientIdentity.ClientSecret = Password

                        Dim accessToken As String = GetMicrosoftAccessToken(clientIdentity)
                        ' The message is serialized to MIME bytes once so the same bytes can be
                        ' sent again on retry.
                        Dim mimeMessageBytes As Byte()
                        Using mimeMessageMemoryStream As New MemoryStream()
                            mimeMessage.WriteTo(mimeMessageMemoryStream)
                            mimeMessageBytes = mimeMessageMemoryStream.ToArray()
                        End Using
                        ' Any exception from the first send is treated as a stale token: a fresh
                        ' token is forced and the send is tried once more. A second failure
                        ' reaches the outer catch.
                        Try
                            MsGraph.Client.GraphFunctions.SendMail(mimeMessageBytes, Username, accessToken)
                        Catch ex As Exception
                            Dim newAccessToken As String = GetMicrosoftAccessToken(clientIdentity, True)
                            MsGraph.Client.GraphFunctions.SendMail(mimeMessageBytes, Username, newAccessToken)
                        End Try
                    End If

                Catch excErr As Exception
                    ' ResultCode 100 marks a failure that happened after validation passed.
                    result.ResultCode = 100
                    Dim logMessage = ""
                    ' Only the SMTP path has a protocol log. An empty log, as on the MsGraph path
                    ' or when the failure came before any SMTP traffic, falls back to the
                    ' stack-trace formats.
                    If (MailServerType = MAILSERVERTYPE_SMTP) Then
                        logMessage = Encoding.UTF8.GetString(softInMem.ToArray())
                    End If
                    If Not String.IsNullOrEmpty(logMessage) Then
                        ' Layout: exception message, blank line, protocol log, blank line, then
                        ' Status= followed by stap.
                        result.Message = String.Format("Fout bij versturen : {0}{1}{2}{3}{4}{5}Status={6}", excErr.Message, vbNewLine, vbNewLine, logMessage, vbNewLine, vbNewLine, stap.ToString)
                    ElseIf (excErr.InnerException IsNot Nothing) Then
                        ' Here ST is followed by stap and then the inner exception's message.
                        result.Message = String.Format("Fout bij versturen : {0} {1} {2} ST={3}", excErr.Message, excErr.StackTrace, stap, excErr.InnerException.Message)
                    Else
                        result.Message = String.Format("Fout bij versturen : {0} {1} ST={2}", excErr.Message, excErr.StackTrace, stap)
                    End If
                Finally
                    If softInMem IsNot Nothing Then
                        softInMem.Dispose()
                    End If
                End Try
            End If
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Returns the token stored under Microsoft365_AccessToken for m_filiaalnr. A new token is
    ''' fetched and saved only when forceRenew is True or the stored value is blank. Stored tokens
    ''' are reused without checking their age, so Send's retry with forceRenew is what replaces a
    ''' rejected one.
    ''' </summary>
    Private Function GetMicrosoftAccessToken(clientIdentity As MsGraph.Client.ClientIdentity, Optional forceRenew As Boolean = False) As String
        Dim accessToken As String = EwOptieSettings.GetSetting(m_filiaalnr, "Microsoft365_AccessToken", m_connectionString)
        If (forceRenew OrElse String.IsNullOrWhiteSpace(accessToken)) Then
            Dim identityToken As MsGraph.Client.AccessToken = MsGraph.Client.IdentityFunctions.GetAccessToken(clientIdentity)
            accessToken = identityToken.AccessToken

            EwOptieSettings.SaveSetting(m_filiaalnr, "Microsoft365_AccessToken", accessToken, m_connectionString)
        End If
        Return accessToken
    End Function

End Class
