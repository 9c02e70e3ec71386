Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization

<Serializable()>
<ComClass()>
<System.Runtime.InteropServices.ComVisible(True)>
Public Class IxnotiaEasyMailMessage

  ''' <summary>
  ''' Attachments are held in memory as file name plus bytes until Send turns each one into a mail
  ''' attachment; the Attachments property is marked XmlIgnore, so they never appear in the XML
  ''' produced by ToXml.
  ''' </summary>
  Private m_attachments As New List(Of IxnotiaEasyMailAttachment)
  ''' <summary>
  ''' The BCC, CC and recipient lists start empty, but their public setters accept Nothing; Validate
  ''' tolerates Nothing for CC and BCC and reports a Nothing recipient list as code 12.
  ''' </summary>
  Private m_bcc As New List(Of IxnotiaEasyMailAddress)
  Private m_cC As New List(Of IxnotiaEasyMailAddress)
  Private m_from As IxnotiaEasyMailAddress
  Private m_body As String
 ''' <summary>
 ''' This flag is copied onto the outgoing MailMessage and also decides whether ToHtml inserts the
 ''' body as markup or HTML-encodes it inside a pre block.
 ''' </summary>
 Private m_isBodyHtml As Boolean
  ''' <summary>
  ''' Only AddAttachmentFromDisk writes this field; Send reports its failures through the returned
  ''' result object instead.
  ''' </summary>
  Private m_lastError As String
  ''' <summary>
  ''' De mailserver wordt op de client ingesteld. Omdat je er van uit kunt gaan dat deze over vrij van firewall is.
  ''' </summary>
  Private m_mailClient As IxnotiaEasyMailClient
  Private m_recipients As New List(Of IxnotiaEasyMailAddress)
  Private m_subject As String
 <Runtime.InteropServices.ComVisible(False)>
 Public Sub AddAttachmentFromBytes(ByVal fileName As String, ByVal fileBytes() As Byte)
    Dim attachment As New IxnotiaEasyMailAttachment
    attachment.FileName = fileName
    attachment.FileBytes = fileBytes
    m_attachments.Add(attachment)
  End Sub
 <Runtime.InteropServices.ComVisible(True)>
  Public Function AddAttachmentFromDisk(ByVal fileName As String, ByVal fileNameOnDisk As String) As Integer
    Try
      Dim fileBytes() As Byte
      Using fs As New IO.FileStream(fileNameOnDisk, IO.FileMode.Open, IO.FileAccess.Read)
        ' The array is sized from the stream length, so an empty file gives ReDim fileBytes(-1),
        ' an empty array; a file longer than Integer.MaxValue bytes makes CInt throw, which is
        ' caught and returns -1.
        ReDim fileBytes(CInt(fs.Length - 1))
        fs.Read(fileBytes, 0, CInt(fs.Length))
      End Using
      ' The first argument is the name the attachment gets in the mail, independent of the path it
      ' was read from.
      AddAttachmentFromBytes(fileName, fileBytes)
    Catch ex As Exception
      m_lastError = ex.Message & " " & ex.StackTrace
      Return -1
    End Try
    Return 0
  End Function
 <Runtime.InteropServices.ComVisible(True)>
 Public Sub AddBcc(ByVal address As String, ByVal displayName As String)
    Dim newAddress As New IxnotiaEasyMailAddress
    newAddress.Address = address
    newAddress.DisplayName = displayName
    m_bcc.Add(newAddress)
  End Sub
 <Runtime.InteropServices.ComVisible(True)>
 Public Sub AddCC(ByVal address As String, ByVal displayName As String)
    Dim newAddress As New IxnotiaEasyMailAddress
    newAddress.Address = address
    newAddress.DisplayName = displayName
    m_cC.Add(newAddress)
  End Sub
 <Runtime.InteropServices.ComVisible(True)>
 Public Sub AddRecipient(ByVal address As String, ByVal displayName As String)
    Dim newAddress As New IxnotiaEasyMailAddress
    newAddress.Address = address
    newAddress.DisplayName = displayName
    m_recipients.Add(newAddress)
  End Sub
 <Runtime.InteropServices.ComVisible(True)>
  Public Shared Function IsValidEmailAddress(ByVal input As String) As Boolean
    Dim pattern As String = "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]{2,}$"
    Return Regex.IsMatch(input, pattern, RegexOptions.IgnoreCase)
  End Function
 <Runtime.InteropServices.ComVisible(True)>
  Public Function Send() As IxnotiaEasyMailResult
    ' A nonzero validation code skips the whole send, and the validation result is returned
    ' unchanged to the caller.
    Dim result As IxnotiaEasyMailResult = Validate()
    ' The step counter records how far building and sending got; it is written into any error
    ' message as ST=, so ST=0 means the From address failed and ST=7 means the SMTP send itself
    ' failed.
    Dim [step] As Integer
    Dim message As MailMessage = Nothing
    Dim client As SmtpClient = Nothing

    If result.ResultCode = 0 Then
      Try
        message = New MailMessage
        ' An empty display name produces an address-only MailAddress, and the same rule is applied
        ' to every To, BCC and CC entry below.
        If Not String.IsNullOrEmpty(m_from.DisplayName) Then
          message.From = New System.Net.Mail.MailAddress(m_from.Address, m_from.DisplayName)
        Else
          message.From = New System.Net.Mail.MailAddress(m_from.Address)
        End If
        [step] = 1
        For Each easyMailAddress In m_recipients
          Dim recipient As System.Net.Mail.MailAddress
          If Not String.IsNullOrEmpty(easyMailAddress.DisplayName) Then
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address, easyMailAddress.DisplayName)
          Else
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address)
          End If
          message.To.Add(recipient)
        Next
        [step] = 2
        For Each easyMailAddress In m_bcc
          Dim recipient As System.Net.Mail.MailAddress
          If Not String.IsNullOrEmpty(easyMailAddress.DisplayName) Then
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address, easyMailAddress.DisplayName)
          Else
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address)
          End If
          message.Bcc.Add(recipient)
        Next
        [step] = 3
        For Each easyMailAddress In m_cC
          Dim recipient As System.Net.Mail.MailAddress
          If Not String.IsNullOrEmpty(easyMailAddress.DisplayName) Then
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address, easyMailAddress.DisplayName)
          Else
            recipient = New System.Net.Mail.MailAddress(easyMailAddress.Address)
          End If
          message.CC.Add(recipient)
        Next
        [step] = 4
        message.Subject = m_subject
        message.Body = m_body
        message.IsBodyHtml = m_isBodyHtml
        [step] = 5
        For Each easyMailAttachment In m_attachments
          message.Attachments.Add(easyMailAttachment.ToAttachment)
        Next
        [step] = 6
        ' All connection settings come from MailClient, which Validate has already confirmed is
        ' set and has a non-empty server name.
        client = New SmtpClient

        client.Host = m_mailClient.SmtpServer
        ' A port of 0 or less keeps SmtpClient's own default port.
        If m_mailClient.SmtpPort > 0 Then client.Port = m_mailClient.SmtpPort
        client.EnableSsl = m_mailClient.EnableSSL
        ' Credentials are set only when both user name and password are non-empty, with the domain
        ' added when one is given; otherwise the client's default credential settings are left as
        ' they are.
        If Not String.IsNullOrEmpty(m_mailClient.Username) And Not String.IsNullOrEmpty(m_mailClient.Password) Then
          If Not String.IsNullOrEmpty(m_mailClient.Domain) Then
            client.UseDefaultCredentials = False
            client.Credentials = New Net.NetworkCredential(m_mailClient.Username, m_mailClient.Password, m_mailClient.Domain)
            client.DeliveryMethod = SmtpDeliveryMethod.Network
          Else
            client.UseDefaultCredentials = False
            client.Credentials = New Net.NetworkCredential(m_mailClient.Username, m_mailClient.Password)
            client.DeliveryMethod = SmtpDeliveryMethod.Network
          End If
        End If
        [step] = 7
        client.Send(message)
      Catch exSmtp As SmtpException
        ' For SMTP failures the result code carries the numeric SmtpStatusCode value, for example
        ' 550 for MailboxUnavailable, so it is separate from the validation codes 10 to 21 and the
        ' generic 100.
        result.ResultCode = CInt(exSmtp.StatusCode)
        If exSmtp.InnerException Is Nothing Then
          result.Message = String.Format("Fout bij versturen : {0} {1} ST={2}", exSmtp.StatusCode.ToString, exSmtp.Message & exSmtp.StackTrace, [step])
        Else
          result.Message = String.Format("Fout bij versturen : {0} {1} {2} ST={3}", exSmtp.StatusCode.ToString, exSmtp.Message & exSmtp.StackTrace, exSmtp.InnerException.Message & exSmtp.InnerException.StackTrace, [step])
        End If
      Catch ex As Exception
        ' Any other exception is reported as code 100, with the step reached appended to the
        ' message.
        result.ResultCode = 100
        If ex.InnerException Is Nothing Then
          result.Message = String.Format("Fout bij versturen : {0} {1} ST={2}", ex.Message, ex.StackTrace, [step])
        Else
          result.Message = String.Format("Fout bij versturen : {0} {1} {2} ST={3}", ex.Message, ex.StackTrace, ex.InnerException.Message, [step])
        End If
      Finally
        ' Disposal runs on success and failure alike and is guarded because an exception can occur
        ' before either object is created.
        If client IsNot Nothing Then client.Dispose()
        If message IsNot Nothing Then message.Dispose()
      End Try
    End If

    Return result
  End Function
  ''' <summary>
  ''' Checks run in a fixed order and stop at the first failure: sender, recipients, CC, BCC, mail
  ''' settings, server name, attachments; a fully valid message returns code 0 with message "OK".
  ''' </summary>
  Private Function Validate() As IxnotiaEasyMailResult

    Dim mailResult As IxnotiaEasyMailResult = New IxnotiaEasyMailResult
    mailResult.ResultCode = 0
    mailResult.Message = "OK"

    If m_from Is Nothing Then
      mailResult.ResultCode = 10
      mailResult.Message = "Afzender niet ingevuld."
      Return mailResult
    End If
    If String.IsNullOrEmpty(m_from.Address) OrElse Not IsValidEmailAddress(m_from.Address) Then
      mailResult.ResultCode = 11
      mailResult.Message = "E-mail adres van afzender niet geldig."
      Return mailResult
    End If
    ' An empty list is rejected just like a Nothing list, so at least one To recipient is
    ' required; CC and BCC may be empty.
    If m_recipients Is Nothing OrElse m_recipients.Count = 0 Then
      mailResult.ResultCode = 12
      mailResult.Message = "Geen ontvangers ingevuld."
      Return mailResult
    End If
    For Each easyMailAddress In m_recipients
      If String.IsNullOrEmpty(easyMailAddress.Address) Then
        mailResult.ResultCode = 13
        mailResult.Message = "E-mail adres van ontvanger niet ingevuld."
        Return mailResult
      End If
      If Not IsValidEmailAddress(easyMailAddress.Address) Then
        mailResult.ResultCode = 14
        mailResult.Message = "E-mail adres van ontvanger niet geldig."
        Return mailResult
      End If
    Next
    If m_cC IsNot Nothing Then
      For Each easyMailAddress In m_cC
        If String.IsNullOrEmpty(easyMailAddress.Address) Then
          mailResult.ResultCode = 15
          mailResult.Message = "E-mail adres van CC niet ingevuld."
          Return mailResult
        End If
        If Not IsValidEmailAddress(easyMailAddress.Address) Then
          mailResult.ResultCode = 16
          mailResult.Message = "E-mail adres van CC niet geldig."
          Return mailResult
        End If
      Next
    End If
    If m_bcc IsNot Nothing Then
      For Each easyMailAddress In m_bcc
        If String.IsNullOrEmpty(easyMailAddress.Address) Then
          mailResult.ResultCode = 17
          mailResult.Message = "E-mail adres van BCC niet ingevuld."
          Return mailResult
        End If
        If Not IsValidEmailAddress(easyMailAddress.Address) Then
          mailResult.ResultCode = 18
          mailResult.Message = "E-mail adres van BCC niet geldig."
          Return mailResult
        End If
      Next
    End If
    ' Code 21 is checked before code 19 because the server-name check reads a property of this
    ' object.
    If m_mailClient Is Nothing Then
      mailResult.ResultCode = 21
      mailResult.Message = "Mail instellingen niet ingevuld."
      Return mailResult
    End If
    If String.IsNullOrEmpty(m_mailClient.SmtpServer) Then
      mailResult.ResultCode = 19
      mailResult.Message = "Mail (smtp) server niet ingevuld."
      Return mailResult
    End If
    If m_attachments IsNot Nothing Then
      For Each easyMailAttachment In m_attachments
        If Not easyMailAttachment.IsValid Then
          mailResult.ResultCode = 20
          mailResult.Message = "Ongelding e-mail attachment."
          Return mailResult
        End If
      Next
    End If
    Return mailResult
  End Function
 ''' <summary>
 ''' XmlSerializer rebuilds the message from its public read/write properties; attachments are never
 ''' included, so the result always starts with an empty attachment list.
 ''' </summary>
 Public Shared Function CreateFromXml(xml As String) As IxnotiaEasyMailMessage
    Return DirectCast(IxnotiaEasyMailUtils.FromXml(xml, GetType(IxnotiaEasyMailMessage)), IxnotiaEasyMailMessage)
  End Function
  Public Shared Function ToXml(ByVal mailMessage As IxnotiaEasyMailMessage) As String
    Return IxnotiaEasyMailUtils.ToXml(mailMessage)
  End Function
  ''' <summary>
  ''' Builds a standalone HTML page showing sender, recipients and subject in a table followed by
  ''' the body; CC, BCC and attachments are not shown.
  ''' </summary>
  Public Shared Function ToHtml(ByVal mailMessage As IxnotiaEasyMailMessage) As String
    Dim msg As New System.Text.StringBuilder
    msg.AppendLine("<html>")
    msg.AppendLine("<head>")
    msg.AppendLine("<style>")
    msg.AppendLine("body { font-family:Arial; font-size:10pt; }")
    msg.AppendLine("table { width:100%; }")
    msg.AppendLine("td { font-family:Arial; font-size:10pt; font-weight:bold; }")
    msg.AppendLine("</style>")
    msg.AppendLine("</head>")
    msg.AppendLine("<body>")
    msg.AppendLine("<table>")
    ' Without a sender the From row is left out; the recipient and subject rows are always
    ' written, even when empty.
    If mailMessage.From IsNot Nothing Then
      msg.AppendFormat("<tr><td>Afzender</td><td>:</td><td>{0} ({1})</td></tr>", System.Net.WebUtility.HtmlEncode(mailMessage.From.DisplayName), System.Net.WebUtility.HtmlEncode(mailMessage.From.Address))
    End If
    msg.AppendLine()
    msg.Append("<tr><td>Ontvanger</td><td>:</td><td>")
    Dim index As Integer = 0
    ' Recipients are joined with semicolons, each as "name (address)"; an empty display name
    ' leaves just "(address)".
    For Each recipient In mailMessage.Recipients
      If index > 0 Then
        msg.Append(";")
      End If
      msg.AppendFormat("{0} ({1})", System.Net.WebUtility.HtmlEncode(recipient.DisplayName), System.Net.WebUtility.HtmlEncode(recipient.Address))
      index += 1
    Next
    msg.AppendLine("</td></tr>")
    msg.AppendFormat("<tr><td>Onderwerp</td><td>:</td><td>{0}</td></tr>", System.Net.WebUtility.HtmlEncode(mailMessage.Subject))
    msg.AppendLine()
    msg.AppendLine("</table>")

    ' An HTML body is inserted as it is, while a plain-text body is HTML-encoded and wrapped in
    ' pre so its line breaks and spacing survive.
    If mailMessage.IsBodyHtml Then
      msg.AppendFormat("<p>{0}</p>", mailMessage.Body)
    Else
      msg.AppendFormat("<p /><pre>{0}</pre>", System.Net.WebUtility.HtmlEncode(mailMessage.Body))
    End If

    msg.AppendLine("</body>")
    msg.AppendLine("</html>")
    Return msg.ToString
  End Function
  ''' <summary>
  ''' Produces a minimal message text with only From, To and Subject headers, a blank line and the
  ''' body; CC, BCC, attachments and the HTML flag are not written, and values are inserted without
  ''' any encoding.
  ''' </summary>
  Public Shared Function ToEml(ByVal mailMessage As IxnotiaEasyMailMessage) As String

    Dim msg As New System.Text.StringBuilder
    If mailMessage.From IsNot Nothing Then
      msg.AppendFormat("From: ""{0}"" <{1}>", mailMessage.From.DisplayName, mailMessage.From.Address)
      msg.AppendLine()
    End If
    msg.Append("To: ")
    Dim index As Integer = 0
    For Each recipient In mailMessage.Recipients
      If index > 0 Then
        msg.Append(", ")
      End If
      ' A recipient without display name still gets an empty quoted name, giving "" <address>.
      msg.AppendFormat("""{0}"" <{1}>", recipient.DisplayName, recipient.Address)
      index += 1
    Next
    msg.AppendLine()

    msg.AppendFormat("Subject: {0}", mailMessage.Subject)
    msg.AppendLine()

    msg.AppendLine()
    msg.AppendLine(mailMessage.Body)

    Return msg.ToString
  End Function
  <Runtime.InteropServices.ComVisible(False)>
  <XmlIgnore()>
  Public ReadOnly Property Attachments As List(Of IxnotiaEasyMailAttachment)
    Get
      Return m_attachments
    End Get
  End Property
  ''' <summary>
  ''' Lists only the attachment file names, comma-separated, and is empty when there are no
  ''' attachments.
  ''' </summary>
  Public ReadOnly Property AttachmentSummary As String
    Get
      Dim s As String = ""
      For Each attachment In m_attachments
        If Not String.IsNullOrEmpty(s) Then
          s &= ", "
        End If
        s &= attachment.FileName
      Next
      Return s
    End Get
  End Property
 ''' <summary>
 ''' The setter replaces the whole list, so later AddBcc calls go into the list that was passed in.
 ''' </summary>
 <Runtime.InteropServices.ComVisible(False)>
 Public Property Bcc As List(Of IxnotiaEasyMailAddress)
    Get
      Return m_bcc
    End Get
    Set(value As List(Of IxnotiaEasyMailAddress))
      m_bcc = value
    End Set
  End Property
 <Runtime.InteropServices.ComVisible(False)>
 Public Property CC As List(Of IxnotiaEasyMailAddress)
    Get
      Return m_cC
    End Get
    Set(value As List(Of IxnotiaEasyMailAddress))
      m_cC = value
    End Set
  End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property From As IxnotiaEasyMailAddress
    Get
      Return m_from
    End Get
    Set(value As IxnotiaEasyMailAddress)
      m_from = value
    End Set
  End Property
 ''' <summary>
 ''' Gives the sender as "Name [address]", or just the address without a display name, and Nothing
 ''' without a sender; the setter parses the same format back.
 ''' </summary>
 Public Property FromSummary As String
  Get
	  If m_from Is Nothing Then
		  Return Nothing
	  End If
	  If Not String.IsNullOrEmpty(m_from.DisplayName) Then
		  Return String.Format("{0} [{1}]", m_from.DisplayName, m_from.Address)
	  Else
		  Return m_from.Address
	  End If
  End Get
  Set(value As String)
	  ' A Nothing value makes Split throw; text is split on commas, so a display name that
	  ' contains a comma is split into separate entries.
	  Dim mailAddresses As String() = value.Split(","c)
	  For Each entry In mailAddresses
		  Dim newMailAddress As New IxnotiaEasyMailAddress
		  If entry.Contains("[") And entry.Contains("]") And entry.LastIndexOf("]") > entry.IndexOf("[") Then
			  newMailAddress.DisplayName = entry.Substring(0, entry.IndexOf("[")).Trim
			  newMailAddress.Address = entry.Substring(entry.IndexOf("[") + 1, entry.LastIndexOf("]") - (entry.IndexOf("[") + 1)).Trim
		  Else
			  ' Without a bracket pair the whole entry becomes the address, kept as written,
			  ' without trimming.
			  newMailAddress.Address = entry
		  End If
		  ' Each entry overwrites the sender, so with several comma-separated entries only the
		  ' last one remains.
		  m_from = newMailAddress
	  Next
  End Set
 End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property Body As String
    Get
      Return m_body
    End Get
    Set(value As String)
      m_body = value
    End Set
  End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property IsBodyHtml As Boolean
    Get
      Return m_isBodyHtml
    End Get
    Set(value As Boolean)
      m_isBodyHtml = value
    End Set
  End Property
 ''' <summary>
 ''' Holds the last AddAttachmentFromDisk failure; it is not cleared by a later success.
 ''' </summary>
 <Runtime.InteropServices.ComVisible(True)>
 Public ReadOnly Property LastError As String
    Get
      Return m_lastError
    End Get
 End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property MailClient As IxnotiaEasyMailClient
    Get
      Return m_mailClient
    End Get
    Set(value As IxnotiaEasyMailClient)
      m_mailClient = value
    End Set
  End Property
 <Runtime.InteropServices.ComVisible(False)>
 Public Property Recipients As List(Of IxnotiaEasyMailAddress)
    Get
      Return m_recipients
    End Get
    Set(value As List(Of IxnotiaEasyMailAddress))
      m_recipients = value
    End Set
  End Property
  ''' <summary>
  ''' Uses the same "Name [address]" format as FromSummary, joined by ", ", so its getter output can
  ''' be fed back into its setter.
  ''' </summary>
  Public Property RecipientSummary As String
    Get
       Dim s As String = ""
      For Each recipient In m_recipients
        If Not String.IsNullOrEmpty(s) Then
          s &= ", "
        End If
         If Not String.IsNullOrEmpty(recipient.DisplayName) Then
           s &= String.Format("{0} [{1}]", recipient.DisplayName, recipient.Address)
         Else
           s &= String.Format("{0}", recipient.Address)
         End If
      Next
      Return s
    End Get
    Set(value As String)
      ' Setting the summary replaces every existing recipient rather than adding to them.
      m_recipients.Clear()
      ' An empty string still yields one entry with an empty address, which Validate later rejects
      ' with code 13.
      Dim mailAddresses As String() = value.Split(","c)
      For Each entry In mailAddresses
        Dim newMailAddress As New IxnotiaEasyMailAddress
        If entry.Contains("[") And entry.Contains("]") And entry.LastIndexOf("]") > entry.IndexOf("[") Then
           newMailAddress.DisplayName = entry.Substring(0, entry.IndexOf("[")).Trim
           newMailAddress.Address = entry.Substring(entry.IndexOf("[") + 1, entry.LastIndexOf("]") - (entry.IndexOf("[") + 1)).Trim
         Else
           newMailAddress.Address = entry.Trim
         End If
        m_recipients.Add(newMailAddress)
      Next
    End Set

  End Property
 <Runtime.InteropServices.ComVisible(True)>
 Public Property Subject As String
    Get
      Return m_subject
    End Get
    Set(value As String)
      m_subject = value
    End Set
  End Property

End Class
