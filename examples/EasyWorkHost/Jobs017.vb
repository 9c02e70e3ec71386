' Jobs of part 017 PrineviaGeneric (callers: 002, 008, 016, 027, 028). Plate fonts and images are placeholders.
Imports System.IO
Imports System.Web
Imports Prinevia.Generic

Partial Public Class HostJobs

    ''' <summary>J017-1 [plate] [png]: format a plate and draw it to a PNG file.</summary>
    Public Shared Sub J017_1(args As String())
        Dim plate = Arg(args, 0, "12ABC3")
        Dim pngFile = Arg(args, 1, Path.Combine(Path.GetTempPath(), "J017-1-kenteken.png"))
        Console.WriteLine("Format({0}) = {1}; BareFormat = {2}", plate, Kenteken.Format(plate), Kenteken.BareFormat(plate))
        ' The image is disposed when the Using block ends, so the file length is read inside it,
        ' after Save has written the PNG.
        Using img = Kenteken.KentekenImage(plate, 400)
            img.Save(pngFile, Imaging.ImageFormat.Png)
            Console.WriteLine("KentekenImage: {0}x{1} written to {2} ({3} bytes)", img.Width, img.Height, pngFile, New FileInfo(pngFile).Length)
        End Using
        ' A second image of the same plate is drawn in the BromfietsLiggend style; only its size
        ' is printed, and nothing is saved.
        Using img = Kenteken.KentekenImageEx(Kenteken.Soort.BromfietsLiggend, plate, 0, 1)
            Console.WriteLine("KentekenImageEx(BromfietsLiggend): {0}x{1}", img.Width, img.Height)
        End Using
    End Sub

    ''' <summary>J017-2 [mail to]: value conversions, XML/JSON, URL encryption, zip, image and a mailed log (local SMTP).</summary>
    Public Shared Sub J017_2(args As String())
        ' Each FixDBNull call gets an input that is not already the plain target type: DBNull,
        ' Nothing, the string "True", or the non-numeric "x" with 1.5 as the other argument. The
        ' printout shows what each conversion returns for such input.
        Console.WriteLine("FixDBNullInt(DBNull, 7) = {0}; FixDBNullString(Nothing) = '{1}'; FixDBNullBool(""True"") = {2}; FixDBNullDecimal(""x"", 1.5) = {3}",
                          MainLib.FixDBNullInt(DBNull.Value, 7), MainLib.FixDBNullString(Nothing), MainLib.FixDBNullBool("True"), MainLib.FixDBNullDecimal("x", 1.5D))
        Dim list As New List(Of PropertyList) From {New PropertyList("Kenteken", "12-ABC-3"), New PropertyList("Merk", "Volkswagen")}
        Console.WriteLine("XML: " & MainLib.SerializeXMLtoDocument(list).DocumentElement.OuterXml)
        ' The two-item list is serialised to JSON and then deserialised back into a list, so the
        ' printed count can be compared with the 2 items that went in.
        Dim json = MainLib.SerializeJSON(list)
        Console.WriteLine("JSON: {0} -> back {1} items", json, MainLib.DeserializeJSON(Of List(Of PropertyList))(json).Count)
        ' PropertyListToDataTable is called once for the row count and again for the column names,
        ' which are joined with commas.
        Console.WriteLine("DataTable: {0} rows, columns {1}", PropertyList.PropertyListToDataTable(list).Rows.Count, String.Join(",", PropertyList.PropertyListToDataTable(list).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
        ' The encrypted text is decrypted again on the next line, so the round trip shows next to
        ' the original "klant=42;order=1001".
        Dim enc = MainLib.UrlEncrypt("klant=42;order=1001")
        Console.WriteLine("UrlEncrypt: {0} -> UrlDecrypt: {1}", enc, MainLib.UrlDecrypt(enc))
        ' A run of 1000 identical characters is compressed; the byte count is printed beside the
        ' decompressed length, which can be checked against the original 1000.
        Dim zipped = ZipLib.CompressString(New String("A"c, 1000))
        Console.WriteLine("CompressString: 1000 chars -> {0} bytes -> {1} chars", zipped.Length, ZipLib.DecompressString(zipped).Length)
        Using bm As New Bitmap(64, 32)
            ' The 64x32 bitmap is resized to 32x32; Bitmap2ByteArray then turns the result into
            ' the bytes whose length is printed.
            Dim resized = ImageLib.ResizeImage(bm, 32, 32)
            Console.WriteLine("ResizeImage 64x32 -> {0}x{1}; PNG {2} bytes", resized.Width, resized.Height, ImageLib.Bitmap2ByteArray(resized).Length)
        End Using
        ' The first argument is the recipient. The format string's {0} and {1:HH:mm} are filled
        ' from "J017-2" and Now.
        MainLib.MailLog(Arg(args, 0, "debug@localhost"), "Job {0} ran at {1:HH:mm}", "J017-2", Now)
        Console.WriteLine("MailLog sent to the SMTP server of App.config (system.net/mailSettings)")
    End Sub

    ''' <summary>J017-3: one JSON API answer through WebApi.ApiContext on an in-process HttpContext (no web server, so no PathInfo).</summary>
    Public Shared Sub J017_3(args As String())
        Dim output As New StringWriter
        ' HttpRequest takes a file name, a URL and a query string, here the first argument;
        ' HttpResponse writes into the StringWriter, so the response body can be printed without a
        ' web server.
        Dim context As New HttpContext(New HttpRequest("api.ashx", "http://127.0.0.1/api.ashx", Arg(args, 0, "")), New HttpResponse(output))
        Dim api As New WebApi.ApiContext(context)
        Console.WriteLine("{0} command '{1}'", api.HttpRequestMethod, api.CommandInfo.CommandName)
        ' Ok is given a message and the query string's key names as its data; the status, content
        ' type and body it produced are read back from the response.
        api.Ok("Opdracht ontvangen", context.Request.QueryString.AllKeys)
        Console.WriteLine("status {0} {1}: {2}", context.Response.StatusCode, context.Response.ContentType, output)
    End Sub

End Class
