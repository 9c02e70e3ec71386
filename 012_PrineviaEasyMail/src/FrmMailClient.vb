''' <summary>
''' Mail compose window, driven through the proxy Interop.FrmMailClient. Send builds an
''' IxnotiaEasyMailMessage from the fields and the Smtp settings; on success the window closes.
''' Sender and recipients use the summary form "Name [address], address".
''' </summary>
Public Class FrmMailClient
    Inherits Form

    ''' <summary>
    ''' Raised only by btnKlantZoeken_Click, with no arguments, so a subscriber gets no data from
    ''' the form and must read or set it through the public properties.
    ''' </summary>
    Public Delegate Sub KlantZoeken()
    Public Event KlantZoekenHandler As KlantZoeken

    ''' <summary>
    ''' One message object lives as long as the form: attachments added through
    ''' AddAttachmentFromDisk pile up on it, and the text fields are copied onto it only when Send
    ''' is clicked.
    ''' </summary>
    Private ReadOnly m_message As New IxnotiaEasyMailMessage
    Friend txtFrom As New TextBox With {.Name = "txtFrom"}
    Friend txtTo As New TextBox With {.Name = "txtTo"}
    Friend txtSubject As New TextBox With {.Name = "txtSubject"}
    Friend txtBody As New TextBox With {.Name = "txtBody", .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend lblAttachments As New Label With {.Name = "lblAttachments"}
    Friend lblResult As New Label With {.Name = "lblResult", .ForeColor = Color.DarkRed}
    Friend WithEvents btnKlantZoeken As New Button With {.Name = "btnKlantZoeken", .Text = "Klant zoeken..."}
    Friend WithEvents btnSend As New Button With {.Name = "btnSend", .Text = "Verzenden"}

    ''' <summary>
    ''' These settings are only stored here and are read in btnSend_Click, so they must be set
    ''' before the user clicks Send.
    ''' </summary>
    Public Property IsBodyHtml As Boolean
    ''' <summary>
    ''' Written by btnSend_Click after every send attempt; a ResultCode of 0 closes the form.
    ''' </summary>
    Public Property ResultCode As Integer
    Public Property ResultMessage As String
    Public Property SmtpServer As String
    Public Property SmtpPort As Integer
    Public Property SmtpUsername As String
    Public Property SmtpPassword As String
    Public Property SmtpDomain As String

    Public Sub New()
        ClientSize = New Size(560, 400)
        Text = "E-mail"
        Dim y As Integer = 12
        ' Rows are placed 30 pixels apart at y = 12, 42, 72 and 102, with each caption 3 pixels
        ' lower than its control; after the loop y is 132.
        For Each row In {New Object() {"Van", txtFrom}, New Object() {"Aan", txtTo}, New Object() {"Onderwerp", txtSubject}, New Object() {"Bijlagen", lblAttachments}}
            Controls.Add(New Label With {.Text = CStr(row(0)), .Location = New Point(12, y + 3), .AutoSize = True})
            Dim c = DirectCast(row(1), Control)
            ' txtTo is narrower, ending at 90 + 340 = 430, so btnKlantZoeken at x 436 on the same
            ' row (y 42) fits beside it.
            c.SetBounds(90, y, If(c Is txtTo, 340, 458), 22)
            Controls.Add(c)
            y += 30
        Next
        btnKlantZoeken.SetBounds(436, 42, 112, 24)
        ' With y = 132 the height is 400 - 132 - 80 = 188, so the body ends at 320, just above
        ' lblResult at 330.
        txtBody.SetBounds(12, y, 536, 400 - y - 80)
        lblResult.SetBounds(12, 330, 536, 24)
        btnSend.SetBounds(460, 362, 88, 26)
        Controls.AddRange({btnKlantZoeken, txtBody, lblResult, btnSend})
    End Sub

    Public Property Body As String
        Get
            Return txtBody.Text
        End Get
        Set(value As String)
            txtBody.Text = value
        End Set
    End Property

    Public Property FormTitle As String
        Get
            Return Text
        End Get
        Set(value As String)
            Text = value
        End Set
    End Property

    ''' <summary>
    ''' Passes through whatever m_message last recorded; the form never clears it.
    ''' </summary>
    Public ReadOnly Property LastError As String
        Get
            Return m_message.LastError
        End Get
    End Property

    Public Property MailFrom As String
        Get
            Return txtFrom.Text
        End Get
        Set(value As String)
            txtFrom.Text = value
        End Set
    End Property

    Public Property MailTo As String
        Get
            Return txtTo.Text
        End Get
        Set(value As String)
            txtTo.Text = value
        End Set
    End Property

    Public Property Subject As String
        Get
            Return txtSubject.Text
        End Get
        Set(value As String)
            txtSubject.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The message's result is returned unchanged, and the attachment label is refreshed whether or
    ''' not the add succeeded.
    ''' </summary>
    Public Function AddAttachmentFromDisk(ByVal fileName As String, ByVal fileNameOnDisk As String) As Integer
        Dim result As Integer = m_message.AddAttachmentFromDisk(fileName, fileNameOnDisk)
        lblAttachments.Text = m_message.AttachmentSummary
        Return result
    End Function

    Public Sub AddRecipient(ByVal address As String, ByVal displayName As String)
        ' With displayName "Office" and address "x" the entry is "Office [x]"; an empty or missing
        ' name gives just "x".
        Dim entry As String = If(String.IsNullOrEmpty(displayName), address, String.Format("{0} [{1}]", displayName, address))
        ' Entries are joined with ", ", and nothing checks for duplicates, so adding the same
        ' address twice lists it twice.
        txtTo.Text = If(txtTo.Text = "", entry, txtTo.Text & ", " & entry)
    End Sub

    Private Sub btnKlantZoeken_Click(sender As Object, e As EventArgs) Handles btnKlantZoeken.Click
        RaiseEvent KlantZoekenHandler()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        m_message.FromSummary = txtFrom.Text
        m_message.RecipientSummary = txtTo.Text
        m_message.Subject = txtSubject.Text
        m_message.Body = txtBody.Text
        m_message.IsBodyHtml = IsBodyHtml
        ' A new client is built on every click, so SMTP settings changed between attempts take
        ' effect on the next send.
        m_message.MailClient = New IxnotiaEasyMailClient With {.SmtpServer = SmtpServer, .SmtpPort = SmtpPort, .Username = SmtpUsername, .Password = SmtpPassword, .Domain = SmtpDomain}
        Dim result As IxnotiaEasyMailResult = m_message.Send()
        ResultCode = result.ResultCode
        ResultMessage = result.Message
        lblResult.Text = result.Message
        ' On any other code the window stays open with the message in lblResult, so the user can
        ' correct the fields and send again.
        If ResultCode = 0 Then Close()
    End Sub

End Class
