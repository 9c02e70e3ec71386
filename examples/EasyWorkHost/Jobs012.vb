' Jobs of part 012 PrineviaEasyMail: the COM classes are made with CreateObject and called late-bound, as the VB6 program does.
Imports System.IO
Imports Prinevia.EasyMail

Partial Public Class HostJobs

    ''' <summary>The mail settings object, pointing at the SMTP server of App.config.</summary>
    Private Shared Function MailSettings() As Object
        Dim client = CreateObject("Prinevia.EasyMail.IxnotiaEasyMailClient")
        client.SmtpServer = Setting("SmtpHost")
        client.SmtpPort = CInt(Setting("SmtpPort"))
        Return client
    End Function

    Private Shared Function AttachmentFile() As String
        Dim file = Path.Combine(Path.GetTempPath(), "werkorder.txt")
        IO.File.WriteAllText(file, "Werkorder 2024-0815: grote beurt, 12-ABC-3")
        Return file
    End Function

    ''' <summary>J012-1 [recipient…]: a message to two recipients (by default) with an attachment, sent over SMTP; prints the result. J012-1 "" leaves the recipient's address empty.</summary>
    Public Shared Sub J012_1(args As String())
        Dim msg = CreateObject("Prinevia.EasyMail.IxnotiaEasyMailMessage")
        msg.FromSummary = "Garage De Vries [werkplaats@example.nl]"
        Dim recipients = If(args.Length > 0, args, {"jan@example.nl", "piet@example.nl"})
        For i = 0 To recipients.Length - 1
            msg.AddRecipient(recipients(i), "Klant " & (i + 1))
        Next
        msg.Subject = "Uw werkorder"
        msg.Body = "Beste klant," & vbCrLf & "In de bijlage vindt u de werkorder."
        Console.WriteLine("attachment: {0}", msg.AddAttachmentFromDisk("werkorder.txt", AttachmentFile()))
        msg.MailClient = MailSettings()
        Dim result = msg.Send()
        Console.WriteLine("ResultCode {0}: {1}", result.ResultCode, result.Message)
    End Sub

    ''' <summary>J012-2: a message to XML and back (as stored and read by .NET callers), then shown as HTML and EML.</summary>
    Public Shared Sub J012_2(args As String())
        Dim msg As New IxnotiaEasyMailMessage With {.FromSummary = "Garage De Vries [werkplaats@example.nl]", .Subject = "Uw werkorder", .Body = "Beste klant, de auto is klaar."}
        msg.AddRecipient("jan@example.nl", "Jan de Vries")
        msg.AddRecipient("piet@example.nl", "Piet Jansen")
        msg.AddCC("balie@example.nl", "Balie")
        msg.MailClient = New IxnotiaEasyMailClient With {.SmtpServer = Setting("SmtpHost"), .SmtpPort = CInt(Setting("SmtpPort"))}
        Dim xml = IxnotiaEasyMailMessage.ToXml(msg)
        Dim loaded = IxnotiaEasyMailMessage.CreateFromXml(xml)
        Console.WriteLine(xml)
        Console.WriteLine("--- loaded: from {0}; to {1}; cc {2}; smtp {3}:{4}; same XML again: {5}", loaded.FromSummary, loaded.RecipientSummary, loaded.CC.Count, loaded.MailClient.SmtpServer, loaded.MailClient.SmtpPort, IxnotiaEasyMailMessage.ToXml(loaded) = xml)
        Console.WriteLine("--- HTML:" & vbLf & IxnotiaEasyMailMessage.ToHtml(loaded))
        Console.WriteLine("--- EML:" & vbLf & IxnotiaEasyMailMessage.ToEml(loaded))
    End Sub

    ''' <summary>J012-3 [png]: the compose window through its Interop proxy: filled, "Klant zoeken" and "Verzenden" pressed; prints the result (and saves a picture of the window).</summary>
    Public Shared Sub J012_3(args As String())
        Dim proxy As Interop.FrmMailClient = CreateObject("Prinevia.EasyMail.Interop.FrmMailClient")
        ' The VB6 program answers the customer search by adding the customer's address.
        AddHandler proxy.KlantZoekenHandler, Sub() proxy.AddRecipient("piet@example.nl", "Piet Jansen")
        proxy.FormTitle = "E-mail naar klant"
        proxy.MailFrom = "Garage De Vries [werkplaats@example.nl]"
        proxy.AddRecipient("jan@example.nl", "Jan de Vries")
        proxy.Subject = "Uw werkorder"
        proxy.Body = "Beste klant," & vbCrLf & "In de bijlage vindt u de werkorder."
        proxy.SmtpServer = Setting("SmtpHost")
        proxy.SmtpPort = CInt(Setting("SmtpPort"))
        Console.WriteLine("attachment: {0}", proxy.AddAttachmentFromDisk("werkorder.txt", AttachmentFile()))
        proxy.Show()
        Application.DoEvents()
        Dim form = Application.OpenForms.OfType(Of FrmMailClient)().Single()
        DirectCast(form.Controls("btnKlantZoeken"), Button).PerformClick()
        Application.DoEvents()
        Console.WriteLine("window '{0}', to: {1}", form.Text, proxy.MailTo)
        If args.Length > 0 Then
            form.Refresh()
            Dim r = form.RectangleToScreen(form.ClientRectangle)
            Using bmp As New Bitmap(r.Width, r.Height), g = Graphics.FromImage(bmp)
                g.CopyFromScreen(r.Location, Point.Empty, r.Size)
                bmp.Save(args(0))
            End Using
        End If
        DirectCast(form.Controls("btnSend"), Button).PerformClick()
        Application.DoEvents()
        Console.WriteLine("ResultCode {0}: {1}; window open: {2}", proxy.ResultCode, proxy.ResultMessage, form.Visible)
    End Sub

End Class
