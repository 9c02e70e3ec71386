' Holds an outgoing e-mail as plain lists and strings: sender, recipients, CC, BCC, subject, body
' and in-memory attachments. Addresses come from the Add methods or are parsed from "DisplayName
' [Address]" summary strings. Validate checks sender, recipients, CC, BCC and attachments in that
' order and reports the first failure as an EwMailResult. Shared methods convert a message to and
' from XML through IxnotiaXmlConvertor, and render it as an HTML preview or a minimal EML text.
Imports Prinevia.Common.Bedrijven
Imports System.IO
Imports Prinevia.QuickORM.Legacy
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Text


''' <summary>
''' Binary serialization also needs EwMailAttachment and EwMailAddress to be serializable, since the
''' lists hold them in fields.
''' </summary>
<Serializable()> _
Public Class EwMailMessage

#Region " Private Members "

  ''' <summary>
  ''' Attachments keep their content as byte arrays, so the message carries its files without
  ''' remembering any disk path.
  ''' </summary>
  Private m_attachments As New List(Of EwMailAttachment)
  Private m_bcc As New List(Of EwMailAddress)
  Private m_cC As New List(Of EwMailAddress)
  Private m_from As EwMailAddress
  Private m_body As String
  Private m_isBodyHtml As Boolean
  ''' <summary>
  ''' Set only by AddAttachmentFromDisk on failure and never cleared, so it can describe an earlier
  ''' call.
  ''' </summary>
  Private m_lastError As String
  Private m_recipients As New List(Of EwMailAddress)
  Private m_subject As String

#End Region

#Region " Public Properties "

  ''' <summary>
  ''' Under XmlSerializer, XmlIgnore leaves the attachment list out, so such XML carries no file
  ''' content.
  ''' </summary>
  <Xml.Serialization.XmlIgnore()> _
  Public ReadOnly Property Attachments() As List(Of EwMailAttachment)
    Get
      Return m_attachments
    End Get
  End Property

  ''' <summary>
  ''' Joins file names with ", ", e.g. "a.pdf" and "b.docx" give "a.pdf, b.docx"; a separator is
  ''' added only once the text so far is non-empty.
  ''' </summary>
  Public ReadOnly Property AttachmentSummary() As String
    Get
      Dim result As String = ""
      For Each attachment As EwMailAttachment In m_attachments
        If Not String.IsNullOrEmpty(result) Then
          result += ", "
        End If
        result += attachment.FileName
      Next
      Return result
    End Get
  End Property

  ''' <summary>
  ''' The setter replaces the whole list; Validate skips a list set to Nothing, while AddBcc needs a
  ''' list to add to.
  ''' </summary>
  Public Property Bcc() As List(Of EwMailAddress)
    Get
      Return m_bcc
    End Get
    Set(ByVal value As List(Of EwMailAddress))
      m_bcc = value
    End Set
  End Property

  Public Property CC() As List(Of EwMailAddress)
    Get
      Return m_cC
    End Get
    Set(ByVal value As List(Of EwMailAddress))
      m_cC = value
    End Set
  End Property

  Public Property From() As EwMailAddress
    Get
      Return m_from
    End Get
    Set(ByVal value As EwMailAddress)
      m_from = value
    End Set
  End Property

  Public Property FromSummary() As String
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
    Set(ByVal value As String)
      ' The value must not be Nothing. Each comma-separated part becomes a new address assigned to
      ' m_from, so with several parts the last one ends up as the sender.
      Dim addresses() As String = value.Split(",")
      For Each address As String In addresses
        Dim item As New EwMailAddress
        ' Brackets count only when "]" comes after "["; the text before "[" becomes the display
        ' name and the text between them the address, both trimmed. Without brackets the whole
        ' part is the address.
        If address.Contains("[") And address.Contains("]") And address.LastIndexOf("]") > address.IndexOf("[") Then
          item.DisplayName = address.Substring(0, address.IndexOf("[")).Trim
          item.Address = address.Substring(address.IndexOf("[") + 1, _
                                           address.LastIndexOf("]") - (address.IndexOf("[") + 1)).Trim
        Else
          item.Address = address
        End If
        m_from = item
      Next
    End Set
  End Property

  Public Property Body() As String
    Get
      Return m_body
    End Get
    Set(ByVal value As String)
      m_body = value
    End Set
  End Property

  ''' <summary>
  ''' In ToHtml this decides whether Body is inserted as markup or encoded as text; ToEml does not
  ''' read it.
  ''' </summary>
  Public Property IsBodyHtml() As Boolean
    Get
      Return m_isBodyHtml
    End Get
    Set(ByVal value As Boolean)
      m_isBodyHtml = value
    End Set
  End Property

  Public ReadOnly Property LastError() As String
    Get
      Return m_lastError
    End Get
  End Property

  Public Property Recipients() As List(Of EwMailAddress)
    Get
      Return m_recipients
    End Get
    Set(ByVal value As List(Of EwMailAddress))
      m_recipients = value
    End Set
  End Property

  ''' <summary>
  ''' Same "DisplayName [Address]" format as FromSummary, joined by ", ". The setter treats ";"
  ''' and "," alike and trims each part, so "Sales Desk [x]" keeps display name "Sales Desk". Empty
  ''' parts add no recipient.
  ''' </summary>
  Public Property RecipientSummary() As String
    Get
      Dim result As String = ""
      For Each recipient As EwMailAddress In m_recipients
        If Not String.IsNullOrEmpty(result) Then
          result += ", "
        End If
        If Not String.IsNullOrEmpty(recipient.DisplayName) Then
          result += String.Format("{0} [{1}]", recipient.DisplayName, recipient.Address)
        Else
          result += String.Format("{0}", recipient.Address)
        End If
      Next
      Return result
    End Get
    Set(ByVal value As String)
      ' Clearing first makes an assignment replace all recipients instead of adding to them.
      m_recipients.Clear()
      ' Vervang ";" door ","
      value = value.Replace(";", ",")
      Dim addresses() As String = value.Split(",")
      For Each address As String In addresses
        address = address.Trim
        If address = "" Then Continue For
        Dim recipient As New EwMailAddress
        If address.Contains("[") And address.Contains("]") And address.LastIndexOf("]") > address.IndexOf("[") Then
          recipient.DisplayName = address.Substring(0, address.IndexOf("[")).Trim
          recipient.Address = address.Substring(address.IndexOf("[") + 1, _
                                                address.LastIndexOf("]") - (address.IndexOf("[") + 1)).Trim
        Else
          recipient.Address = address
        End If
        m_recipients.Add(recipient)
      Next
    End Set
  End Property

  Public Property Subject() As String
    Get
      Return m_subject
    End Get
    Set(ByVal value As String)
      m_subject = value
    End Set
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' No check happens here; attachments are examined only later by Validate.
  ''' </summary>
  Public Sub AddAttachmentFromBytes(ByVal fileName As String, ByVal fileBytes() As Byte)
    Dim tmp As New EwMailAttachment
    tmp.FileName = fileName
    tmp.FileBytes = fileBytes
    m_attachments.Add(tmp)
  End Sub

  ''' <summary>
  ''' fileName is the name the attachment carries and fileNameOnDisk the path read. Returns 0 on
  ''' success, or -1 on any exception with message and stack trace in LastError, and then adds
  ''' nothing.
  ''' </summary>
  Public Function AddAttachmentFromDisk(ByVal fileName As String, ByVal fileNameOnDisk As String) As Integer
    Try
      Dim fileBytes() As Byte
      Using fileStream As New FileStream(fileNameOnDisk, FileMode.Open, FileAccess.Read)
        ' The upper bound is length minus one, so an empty file gives a zero-length array.
        ReDim fileBytes(fileStream.Length - 1)
        fileStream.Read(fileBytes, 0, fileStream.Length)
      End Using
      AddAttachmentFromBytes(fileName, fileBytes)
    Catch ex As Exception
      m_lastError = ex.Message & " " & ex.StackTrace
      Return -1
    End Try
    Return 0
  End Function

  ''' <summary>
  ''' Nothing is checked here; Validate rejects an empty or malformed BCC address with code 17 or
  ''' 18.
  ''' </summary>
  Public Sub AddBcc(ByVal address As String, ByVal displayName As String)
    Dim tmp As New EwMailAddress
    tmp.Address = address
    tmp.DisplayName = displayName
    m_bcc.Add(tmp)
  End Sub

  Public Sub AddCC(ByVal address As String, ByVal displayName As String)
    Dim tmp As New EwMailAddress
    tmp.Address = address
    tmp.DisplayName = displayName
    m_cC.Add(tmp)
  End Sub

  Public Sub AddRecipient(ByVal address As String, ByVal displayName As String)
    If Not String.IsNullOrEmpty(address) Then
      Dim addresses() As String = address.Replace(" ", ";").Replace(",", ";").Split(";")
      For Each adres As String In addresses
        Dim tmp As New EwMailAddress
        tmp.Address = adres
        If addresses.Length = 1 Then
          tmp.DisplayName = displayName
        Else
          tmp.DisplayName = adres
        End If
        m_recipients.Add(tmp)
      Next
    End If
  End Sub

  Public Shared Function IsValidEmailAddress(ByVal input As String) As Boolean
    Dim pattern As String = "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]+$"
    Return Regex.IsMatch(input, pattern, RegexOptions.IgnoreCase)
  End Function

  ''' <summary>
  ''' The first failing check returns at once: sender missing (10) or invalid (11), no recipients
  ''' (12), each recipient empty or invalid (13, 14), then CC (15, 16), BCC (17, 18) and attachments
  ''' (20). CC, BCC and attachment lists set to Nothing are skipped.
  ''' </summary>
  Public Function Validate() As EwMailResult
    Dim result As New EwMailResult
    result.ResultCode = 0
    result.Message = "OK"
    If m_from Is Nothing Then
      result.ResultCode = 10
      result.Message = "Afzender niet ingevuld."
      Return result

    ElseIf String.IsNullOrEmpty(m_from.Address) OrElse Not IsValidEmailAddress(m_from.Address) Then
      result.ResultCode = 11
      result.Message = "E-mail adres van afzender niet geldig."
      Return result

    ElseIf m_recipients Is Nothing OrElse m_recipients.Count = 0 Then
      result.ResultCode = 12
      result.Message = "Geen ontvangers ingevuld."
      Return result
    End If

    For Each recipient As EwMailAddress In m_recipients
      If String.IsNullOrEmpty(recipient.Address) Then
        result.ResultCode = 13
        result.Message = "E-mail adres van ontvanger niet ingevuld."
        Return result

      ElseIf Not IsValidEmailAddress(recipient.Address) Then
        result.ResultCode = 14
        result.Message = "E-mail adres van ontvanger niet geldig."
        Return result
      End If
    Next

    If m_cC IsNot Nothing Then
      For Each cc As EwMailAddress In m_cC
        If String.IsNullOrEmpty(cc.Address) Then
          result.ResultCode = 15
          result.Message = "E-mail adres van CC niet ingevuld."
          Return result

        ElseIf Not IsValidEmailAddress(cc.Address) Then
          result.ResultCode = 16
          result.Message = "E-mail adres van CC niet geldig."
          Return result
        End If
      Next
    End If

    If m_bcc IsNot Nothing Then
      For Each bcc As EwMailAddress In m_bcc
        If String.IsNullOrEmpty(bcc.Address) Then
          result.ResultCode = 17
          result.Message = "E-mail adres van BCC niet ingevuld."
          Return result

        ElseIf Not IsValidEmailAddress(bcc.Address) Then
          result.ResultCode = 18
          result.Message = "E-mail adres van BCC niet geldig."
          Return result
        End If
      Next
    End If

    If m_attachments IsNot Nothing Then
      For Each attachment As EwMailAttachment In m_attachments
        If Not attachment.IsValid Then
          result.ResultCode = 20
          result.Message = "Ongelding e-mail attachment."
          Return result
        End If
      Next
    End If

    Return result
  End Function

#End Region

#Region " Shared Methods "

  ''' <summary>
  ''' The plain-text replace maps names with the "IxnotiaEasyMail" prefix onto the EwMail types before
  ''' deserializing. It also changes that text wherever it appears in subject or body.
  ''' </summary>
  Public Shared Function CreateFromXml(ByVal xml As String) As EwMailMessage
    xml = xml.Replace("IxnotiaEasyMail", "EwMail")
    Dim result As EwMailMessage = _
        IxnotiaXmlConvertor.FromXml(xml, GetType(EwMailMessage))
    Return result
  End Function

  Public Shared Function ToXml(ByVal mailMessage As EwMailMessage) As String
    Return IxnotiaXmlConvertor.ToXml(mailMessage)
  End Function

  ''' <summary>
  ''' Builds a preview page whose table shows sender, recipients joined by ";" and subject, followed
  ''' by the body; CC, BCC and attachments are not shown.
  ''' </summary>
  Public Shared Function ToHtml(ByVal mailMessage As EwMailMessage) As String
    Dim html As New StringBuilder
    html.AppendLine("<html>")
    html.AppendLine("<head>")
    html.AppendLine("<style>")
    html.AppendLine("body { font-family:Arial; font-size:10pt; }")
    html.AppendLine("table { width:100%; }")
    html.AppendLine("td { font-family:Arial; font-size:10pt; font-weight:bold; }")
    html.AppendLine("</style>")
    html.AppendLine("</head>")
    html.AppendLine("<body>")
    html.AppendLine("<table>")
    If Not mailMessage.From Is Nothing Then
      html.AppendFormat("<tr><td>Afzender</td><td>:</td><td>{0} ({1})</td></tr>", System.Net.WebUtility.HtmlEncode(mailMessage.From.DisplayName), System.Net.WebUtility.HtmlEncode(mailMessage.From.Address))
    End If
    html.AppendLine()
    html.Append("<tr><td>Ontvanger</td><td>:</td><td>")
    Dim i As Integer = 0
    For Each recipient As EwMailAddress In mailMessage.Recipients
      If i > 0 Then
        html.Append(";")
      End If
      html.AppendFormat("{0} ({1})", System.Net.WebUtility.HtmlEncode(recipient.DisplayName), System.Net.WebUtility.HtmlEncode(recipient.Address))
      i += 1
    Next
    html.AppendLine("</td></tr>")
    html.AppendFormat("<tr><td>Onderwerp</td><td>:</td><td>{0}</td></tr>", System.Net.WebUtility.HtmlEncode(mailMessage.Subject))
    html.AppendLine()
    html.AppendLine("</table>")
    ' An HTML body goes in unchanged so its markup renders; plain text is encoded and wrapped in
    ' pre to keep its line breaks.
    If mailMessage.IsBodyHtml Then
      html.AppendFormat("<p>{0}</p>", mailMessage.Body)
    Else
      html.AppendFormat("<p /><pre>{0}</pre>", System.Net.WebUtility.HtmlEncode(mailMessage.Body))
    End If
    html.AppendLine("</body>")
    html.AppendLine("</html>")
    Return html.ToString
  End Function

  ''' <summary>
  ''' Writes only From, To and Subject headers, then a blank line that separates the headers from
  ''' the body. CC, BCC and attachments are not written. Recipients are joined with ", ".
  ''' </summary>
  Public Shared Function ToEml(ByVal mailMessage As EwMailMessage) As String
    Dim eml As New StringBuilder
    If Not mailMessage.From Is Nothing Then
      ' The display name is always quoted, so an empty one yields "" <address>.
      eml.AppendFormat("From: ""{0}"" <{1}>", mailMessage.From.DisplayName, mailMessage.From.Address)
      eml.AppendLine()
    End If
    eml.Append("To: ")
    Dim i As Integer = 0
    For Each recipient As EwMailAddress In mailMessage.Recipients
      If i > 0 Then
        eml.Append(", ")
      End If
      eml.AppendFormat("""{0}"" <{1}>", recipient.DisplayName, recipient.Address)
      i += 1
    Next
    eml.AppendLine()
    eml.AppendFormat("Subject: {0}", mailMessage.Subject)
    eml.AppendLine()
    eml.AppendLine()
    eml.AppendLine(mailMessage.Body)
    Return eml.ToString
  End Function

#End Region

End Class
