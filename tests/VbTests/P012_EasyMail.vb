' Tests of part 012 PrineviaEasyMail, sending to Debian's aiosmtpd (started on a free port, storing mail in a maildir).
Imports System.Net
Imports Prinevia.EasyMail
Imports Xunit

''' <summary>
''' Test fixture that xUnit creates once for all tests in P012_EasyMail. It runs an SMTP server as a
''' child process for the fixture's lifetime. Each test reads what the server stored through
''' NextMail, and Dispose stops the process and removes the mail folder.
''' </summary>
Public Class SmtpFixture
    Implements IDisposable

    ''' <summary>
    ''' Kept so that Dispose can kill the exact python process this fixture started.
    ''' </summary>
    Private ReadOnly m_process As Process
    Public ReadOnly Port As Integer
    ''' <summary>
    ''' Each fixture instance gets its own temporary folder name, so mail from other runs never
    ''' mixes in. Nothing here creates the folder: NextMail and Dispose both check that it exists
    ''' before touching it.
    ''' </summary>
    Public ReadOnly MailDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "smtp-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Port = StandIn.FreePort()
        ' UseShellExecute is False, so the Process object refers to the python process itself,
        ' which is what Dispose kills. The quoted MailDir is passed as the argument of the Mailbox
        ' handler class.
        m_process = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m aiosmtpd -n -l 127.0.0.1:{Port} -c aiosmtpd.handlers.Mailbox ""{MailDir}""") With {.UseShellExecute = False})
        ' The constructor returns only after StandIn.WaitForPort has returned, so no test sends
        ' before that point.
        StandIn.WaitForPort(m_process, Port, 10, "aiosmtpd")
    End Sub

    ''' <summary>Waits for the next stored message and returns its text (and removes it).</summary>
    Public Function NextMail() As String
        ' Delivered messages are read only from the "new" subfolder of the maildir.
        Dim dir = IO.Path.Combine(MailDir, "new")
        ' Polls up to 50 times with 100 ms sleeps, about five seconds in all. On timeout it
        ' returns Nothing, so the caller's Assert.Contains fails instead of hanging.
        For i = 1 To 50
            ' Before the first delivery the folder may not exist yet, which counts as "no mail".
            Dim files = If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir), {})
            If files.Length > 0 Then
                ' Directory.GetFiles gives no guaranteed order, so when several messages are
                ' waiting, which one comes back first is not fixed. Deleting the file makes the
                ' next call move on to another message.
                Dim text = IO.File.ReadAllText(files(0))
                IO.File.Delete(files(0))
                Return text
            End If
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is stopped before its folder is deleted, so it is no longer writing into it.
        If Not m_process.HasExited Then m_process.Kill()
        m_process.Dispose()
        If IO.Directory.Exists(MailDir) Then IO.Directory.Delete(MailDir, True)
    End Sub

End Class

''' <summary>
''' Every test gets the same SmtpFixture through the constructor, so all tests share one server and
''' one mail folder.
''' </summary>
Public Class P012_EasyMail
    Implements IClassFixture(Of SmtpFixture)

    Private ReadOnly m_smtp As SmtpFixture

    Public Sub New(smtp As SmtpFixture)
        m_smtp = smtp
    End Sub

    ''' <summary>
    ''' Builds a message that passes every check: a sender written as "Name [address]" in
    ''' FromSummary, one recipient, and a client aimed at the fixture's port. The validation cases
    ''' each change a single thing from this baseline, so the code they expect belongs to that one
    ''' change.
    ''' </summary>
    Private Function NewMessage() As IxnotiaEasyMailMessage
        Dim msg As New IxnotiaEasyMailMessage With {.FromSummary = "Garage [werkplaats@example.nl]", .Subject = "Werkorder", .Body = "Klaar."}
        msg.AddRecipient("jan@example.nl", "Jan")
        msg.MailClient = New IxnotiaEasyMailClient With {.SmtpServer = "127.0.0.1", .SmtpPort = m_smtp.Port}
        Return msg
    End Function

    ''' <summary>
    ''' Writes a small temporary file with known content for attachment tests. The file is not
    ''' deleted afterwards.
    ''' </summary>
    Private Shared Function AttachmentFile() As String
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "inhoud")
        Return file
    End Function

    <Fact>
    Public Sub J012_1_MessageWithTwoRecipientsAndAttachmentIsSent()
        Dim msg = NewMessage()
        msg.AddRecipient("piet@example.nl", "")
        msg.AddCC("balie@garage.amsterdam", "")
        ' AddAttachmentFromDisk returns 0 when the file is added; SendFailuresGiveSmtpStatusOr100
        ' shows -1 for a missing file.
        Assert.Equal(0, msg.AddAttachmentFromDisk("werkorder.txt", AttachmentFile()))
        Dim result = msg.Send()
        Assert.Equal(0, result.ResultCode)
        Dim mail = m_smtp.NextMail()
        ' In the sent header, a recipient with a display name appears as quoted name plus
        ' bracketed address, while an empty name leaves the bare address. The CC address is not
        ' part of the To line.
        Assert.Contains("To: ""Jan"" <jan@example.nl>, piet@example.nl", mail)
        Assert.Contains("Subject: Werkorder", mail)
        Assert.Contains("filename=werkorder.txt", mail)
    End Sub

    <Fact>
    Public Sub ValidationCodesInOrder()
        ' Each tuple pairs an expected ResultCode with one change to a fresh message. From this
        ' list: 10 means no From; 11 means a sender without a valid address; 12 means no
        ' recipients; 13 and 14 mean an empty or invalid To address; 15 and 16 are the same for
        ' CC; 17 and 18 for BCC; 19 means an empty server; 20 means an attachment with an empty
        ' name; 21 means no MailClient. An address with no dot after the at sign, such as
        ' "jan@example", gets the "invalid" code.
        Dim cases As New List(Of Tuple(Of Integer, Action(Of IxnotiaEasyMailMessage))) From {
            Tuple.Create(10, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.From = Nothing)),
            Tuple.Create(11, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.FromSummary = "Garage [werkplaats]")),
            Tuple.Create(11, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.From.Address = Nothing)),
            Tuple.Create(12, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.Recipients.Clear())),
            Tuple.Create(13, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddRecipient("", "Leeg"))),
            Tuple.Create(14, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddRecipient("jan@example", "Jan"))),
            Tuple.Create(15, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddCC(Nothing, "CC"))),
            Tuple.Create(16, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddCC("cc at example.nl", "CC"))),
            Tuple.Create(17, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddBcc("", "BCC"))),
            Tuple.Create(18, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddBcc("bcc@example", "BCC"))),
            Tuple.Create(21, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.MailClient = Nothing)),
            Tuple.Create(19, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.MailClient.SmtpServer = "")),
            Tuple.Create(20, New Action(Of IxnotiaEasyMailMessage)(Sub(m) m.AddAttachmentFromBytes("", {1})))}
        ' Every case starts from a new message, so the order of the list does not matter; that is
        ' why 21 can come before 19.
        For Each c In cases
            Dim msg = NewMessage()
            c.Item2.Invoke(msg)
            Assert.Equal(c.Item1, msg.Send().ResultCode)
        Next
    End Sub

    <Fact>
    Public Sub SendFailuresGiveSmtpStatusOr100()
        Dim missing = NewMessage()
        ' A failed attachment load returns -1 and fills LastError without throwing.
        Assert.Equal(-1, missing.AddAttachmentFromDisk("x.txt", "/nonexistent/x.txt"))
        Assert.NotEmpty(missing.LastError)
        Dim noServer = NewMessage()
        ' Nothing listens on port 1, so the send fails inside the SMTP client. The test expects
        ' that failure's SmtpStatusCode, GeneralFailure, as an Integer ResultCode.
        noServer.MailClient.SmtpPort = 1
        Assert.Equal(CInt(Mail.SmtpStatusCode.GeneralFailure), noServer.Send().ResultCode)
        Dim noBytes = NewMessage()
        ' Nothing as the byte content is accepted when added but fails at Send. Such failures give
        ' code 100, with the exception detail (here containing "ST=5") in Message.
        noBytes.AddAttachmentFromBytes("leeg.txt", Nothing)
        Dim result = noBytes.Send()
        Assert.Equal(100, result.ResultCode)
        Assert.Contains("ST=5", result.Message)
    End Sub

    <Fact>
    Public Sub J012_2_XmlRoundTripAndHtmlAndEml()
        Dim msg = NewMessage()
        ' RecipientSummary parsing trims spaces inside the brackets, and an entry without brackets
        ' becomes an address with an empty name.
        msg.RecipientSummary = "Jan [ jan@example.nl ], piet@example.nl"
        msg.AddCC("balie@example.nl", "Balie")
        Dim xml = IxnotiaEasyMailMessage.ToXml(msg)
        Dim loaded = IxnotiaEasyMailMessage.CreateFromXml(xml)
        Assert.Equal({"jan@example.nl", "piet@example.nl"}, loaded.Recipients.Select(Function(r) r.Address))
        Assert.Equal("Garage [werkplaats@example.nl]", loaded.FromSummary)
        Assert.Equal("balie@example.nl", loaded.CC.Single().Address)
        Assert.Equal(m_smtp.Port, loaded.MailClient.SmtpPort)
        ' Serialising the loaded message reproduces the same XML text, so the round trip loses
        ' nothing that ToXml writes.
        Assert.Equal(xml, IxnotiaEasyMailMessage.ToXml(loaded))
        ' The HTML table lists recipients as "name (address)" joined by "; ", with an empty name
        ' leaving just "(address)".
        Assert.Contains("<td>Jan (jan@example.nl); (piet@example.nl)</td>", IxnotiaEasyMailMessage.ToHtml(loaded))
        ' Line endings are normalised and trailing whitespace trimmed before comparing. Unlike the
        ' sent header in J012_1, ToEml writes an empty display name as "" in front of the address.
        Assert.Equal("From: ""Garage"" <werkplaats@example.nl>" & vbLf & "To: ""Jan"" <jan@example.nl>, """" <piet@example.nl>" & vbLf & "Subject: Werkorder" & vbLf & vbLf & "Klaar.", IxnotiaEasyMailMessage.ToEml(loaded).Replace(vbCrLf, vbLf).TrimEnd())
    End Sub

    <Fact>
    Public Sub J012_3_ComposeWindowSendsThroughTheProxy()
        ' The Interop proxy holds the message settings; clicking the form's customer-search button
        ' raises KlantZoekenHandler, and this handler adds a second recipient.
        Dim proxy As New Interop.FrmMailClient
        AddHandler proxy.KlantZoekenHandler, Sub() proxy.AddRecipient("piet@example.nl", "Piet")
        proxy.AddRecipient("jan@example.nl", "Jan")
        proxy.Subject = "Werkorder"
        proxy.SmtpServer = "127.0.0.1"
        proxy.SmtpPort = m_smtp.Port
        Assert.Equal(0, proxy.AddAttachmentFromDisk("werkorder.txt", AttachmentFile()))
        proxy.Show()
        ' The test drives the last open FrmMailClient as the window that Show displayed.
        Dim form = Application.OpenForms.OfType(Of FrmMailClient)().Last()
        ' PerformClick only queues part of the work, so Application.DoEvents runs the pending
        ' handlers before the next assertion.
        Dim click = Sub(name As String)
                        DirectCast(form.Controls(name), Button).PerformClick()
                        Application.DoEvents()
                    End Sub
        click("btnKlantZoeken")
        ' MailTo shows the recipients in "Name [address]" form, joined by ", ".
        Assert.Equal("Jan [jan@example.nl], Piet [piet@example.nl]", proxy.MailTo)
        click("btnSend")
        ' With no MailFrom set, the proxy gets 11, not the 10 that the message test gives for a
        ' sender of Nothing. The window stays open and lblResult shows ResultMessage, so the user
        ' can correct the input and send again.
        Assert.Equal(11, proxy.ResultCode)
        Assert.True(form.Visible)
        Assert.Equal(proxy.ResultMessage, form.Controls("lblResult").Text)
        proxy.MailFrom = "Garage [werkplaats@example.nl]"
        click("btnSend")
        Assert.Equal(0, proxy.ResultCode)
        ' A successful send hides the window.
        Assert.False(form.Visible)
        Dim mail = m_smtp.NextMail()
        Assert.Contains("To: ""Jan"" <jan@example.nl>, ""Piet"" <piet@example.nl>", mail)
        Assert.Contains("filename=werkorder.txt", mail)
    End Sub

End Class
