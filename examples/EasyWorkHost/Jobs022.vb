' Jobs of part 022 PrineviaCommon (C# library; callers 002, 003, 005, 006, 010, 020, 024, 027, 028). Plate fonts and label images are placeholders.
Imports System.IO
Imports System.Net
Imports System.Web
Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.Common.Data.Information
Imports Prinevia.Common.Diagnostics
Imports Prinevia.Common.Imaging
Imports Prinevia.Common.Setup

Partial Public Class HostJobs

    ''' <summary>J022-1 [sequence]: session with @p0 parameters, transactions, a named counter, login test and the legacy contexts.</summary>
    Public Shared Sub J022_1(args As String())
        ' The counter name defaults to J022-Bon, and every query below finds the counter by that
        ' name.
        Dim cs = Setting("EasyWork"), name = Arg(args, 0, "J022-Bon")
        Using factory As New SqlSessionFactory(cs)
            Using s = factory.OpenSession()
                Dim seq As New Sequence(s, name)
                Console.WriteLine("Sequence {0}: {1}, {2}", name, seq.GetNext(), seq.GetNext())
                ' The third GetNext runs inside a transaction that is rolled back just after. The
                ' next session shows whether that value is handed out again.
                s.BeginTransaction()
                Console.WriteLine("in a transaction: {0}, then rollback", seq.GetNext())
                s.Transaction.Rollback()
            End Using
            ' A fresh session is opened, so nothing of the rolled-back transaction is carried into
            ' the committed draw.
            Using s = factory.OpenSession()
                Dim seq As New Sequence(s, name)
                s.BeginTransaction()
                Console.WriteLine("after rollback: {0}, then commit", seq.GetNext())
                s.Transaction.Commit()
            End Using
            Using s = factory.OpenSession()
                ' Values after the SQL are bound to @p0, @p1 and so on in argument order. The
                ' UPDATE further down shows this, with 0 going to @p0 and the name to @p1.
                Dim row = s.GetFirstDataRow("SELECT SequenceName, SequenceValue FROM Sequences WHERE SequenceName = @p0", name)
                ' LIKE 'J022%' counts every counter whose name starts with J022, including
                ' counters left by runs that used another name.
                Console.WriteLine("row: {0} = {1}; counters named J022%: {2}", row("SequenceName"), row("SequenceValue"), s.ExecuteScalar(Of Integer)("SELECT COUNT(*) FROM Sequences WHERE SequenceName LIKE @p0", "J022%"))
                ' Rows(0) relies on the counter row committed above. Update writes the edited 100
                ' back, and a new Sequence then draws from the stored value.
                Using uds = s.GetUpdatableDataSet("SELECT * FROM Sequences WHERE SequenceName = @p0", name)
                    uds.FirstTable.Rows(0)("SequenceValue") = 100
                    Console.WriteLine("UpdatableDataSet.Update: {0} row(s); next = {1}", uds.Update(), New Sequence(s, name).GetNext())
                End Using
            End Using
        End Using
        ' The older context types take the connection string directly and use the same @p0-style
        ' parameters.
        Dim legacy As New DisconnectedDataContext(cs)
        Console.WriteLine("DisconnectedDataContext: {0}", legacy.GetFirstDataRow("SELECT SequenceValue FROM Sequences WHERE SequenceName = @p0", name)(0))
        Using connected As New ConnectedDataContext(cs)
            ' Puts the counter back at 0, so a later run of the job starts from the same stored
            ' value.
            Console.WriteLine("ConnectedDataContext: {0} row(s) updated", connected.ExecuteNonQuery("UPDATE Sequences SET SequenceValue = @p0 WHERE SequenceName = @p1", 0, name))
        End Using
        ' bad differs only in HostName. The object initializer runs after the constructor and
        ' replaces the host taken from cs with loopback port 1, using the SQL Server host,port
        ' syntax.
        Dim good As New DatabaseCredentials(cs), bad As New DatabaseCredentials(cs) With {.HostName = "127.0.0.1,1"}
        ' Validate has to run before IsValid is read.
        good.Validate() : bad.Validate()
        Console.WriteLine("Validate: {0} -> {1}; {2} -> {3}", good, good.IsValid, bad, bad.IsValid)
    End Sub

    ''' <summary>J022-2 [file]: explore two tables made here, sort them by foreign key, save and load the definition.</summary>
    Public Shared Sub J022_2(args As String())
        Dim file = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J022-2-table.def"))
        Using s = New SqlSessionFactory(Setting("EasyWork")).OpenSession()
            ' IF OBJECT_ID(...) IS NULL turns the CREATE into a no-op on later runs. J022Klant is
            ' created first because the foreign key of J022Order refers to it.
            s.ExecuteNonQuery("IF OBJECT_ID(N'J022Klant', N'U') IS NULL BEGIN CREATE TABLE J022Klant (kl_Id int IDENTITY(1,1) NOT NULL, kl_Naam nvarchar(40) NULL, CONSTRAINT PK_J022Klant PRIMARY KEY (kl_Id)) END")
            s.ExecuteNonQuery("IF OBJECT_ID(N'J022Order', N'U') IS NULL BEGIN CREATE TABLE J022Order (or_Id int NOT NULL, or_KlantId int NOT NULL, or_Bedrag decimal(10,2) NULL, CONSTRAINT PK_J022Order PRIMARY KEY (or_Id), CONSTRAINT FK_J022Order_Klant FOREIGN KEY (or_KlantId) REFERENCES J022Klant (kl_Id)) END")
            ' Orders are deleted before customers because FK_J022Order_Klant refuses to delete a
            ' customer that an order still points at.
            s.ExecuteNonQuery("DELETE FROM J022Order")
            s.ExecuteNonQuery("DELETE FROM J022Klant")
            s.ExecuteNonQuery("INSERT INTO J022Klant (kl_Naam) VALUES (@p0)", "Garage De Vries")
            ' DELETE does not reset an IDENTITY column, so kl_Id grows with each run (1, 2, 3, …).
            ' MAX therefore reads back the row just inserted.
            Dim klant = s.ExecuteScalar(Of Integer)("SELECT MAX(kl_Id) FROM J022Klant")
            ' The D suffix makes 149.95 a Decimal, matching the decimal(10,2) column.
            s.ExecuteNonQuery("INSERT INTO J022Order (or_Id, or_KlantId, or_Bedrag) VALUES (@p0, @p1, @p2)", 1001, klant, 149.95D)
            Dim def = New TableExplorer(s.Connection, "J022Order").GetTableDefinition()
            For Each c In def.Columns
                Console.WriteLine("  {0} {1} pk={2} identity={3} nullable={4}", c, c.DataType, c.IsPrimaryKey, c.IsIdentifier, c.IsNullable)
            Next
            ' Each definition row is a set of key/value pairs printed as column=value;
            ' Convert.ToString turns a null value into an empty string.
            Console.WriteLine("rows: {0}; references: {1}", String.Join(" | ", def.Rows.Select(Function(r) String.Join(",", r.Select(Function(kv) kv.Key & "=" & Convert.ToString(kv.Value))))), String.Join(",", def.ReferencedTables))
            ' Index 0 is meant to be kl_Id, the first column in the CREATE TABLE and its IDENTITY
            ' column.
            Console.WriteLine("J022Klant identity column: {0}", New TableExplorer(s.Connection, "J022Klant").GetColumnDefinitions()(0).IsIdentifier)
            ' The input lists J022Order before J022Klant, which it references, and adds Sequences,
            ' which has no foreign key here. The printed order shows how the sorter arranges them.
            Console.WriteLine("sorted: {0}", String.Join(", ", New TableSorter(s.Connection, New List(Of String) From {"J022Order", "Sequences", "J022Klant"}).SortByDependencies()))
            ' The definition is saved and then loaded back. The printed name, counts and the
            ' or_Bedrag of the single inserted order compare the copy with the original.
            def.Save(file)
            Dim back = TableDefinition.Load(file)
            Console.WriteLine("saved to {0} ({1} bytes), loaded: {2}, {3} columns, {4} row(s), first or_Bedrag {5}", file, New FileInfo(file).Length, back.Name, back.Columns.Count, back.Rows.Count, back.Rows(0)("or_Bedrag"))
            ' Three cases are shown: an existing column, a missing column, and the overload that
            ' takes only a table name.
            Console.WriteLine("TableWithColumnExists(J022Order, or_KlantId) = {0}; (J022Order, or_Geen) = {1}; (J022Order) = {2}",
                              DataFunctions.TableWithColumnExists(s, "J022Order", "or_KlantId"), DataFunctions.TableWithColumnExists(s, "J022Order", "or_Geen"), DataFunctions.TableWithColumnExists(s, "J022Order"))
        End Using
    End Sub

    ''' <summary>J022-3 [plate] [png]: format a Dutch plate and draw it to a PNG.</summary>
    Public Shared Sub J022_3(args As String())
        ' The plate defaults to a form without dashes, so Format and BareFormat can both be
        ' compared with the raw input.
        Dim plate = Arg(args, 0, "12ABC3"), file = Arg(args, 1, Path.Combine(Path.GetTempPath(), "J022-3-kenteken.png"))
        Console.WriteLine("Format({0}) = {1}; BareFormat = {2}", plate, KentekenFunctions.Format(plate), KentekenFunctions.BareFormat(plate))
        ' The image is saved before FileInfo reads its size, and Using disposes it after the
        ' print.
        Using img = KentekenFunctions.KentekenImage(KentekenPlaatProperties.KentekenSoort.Auto, plate, 0, 400)
            img.Save(file, Drawing.Imaging.ImageFormat.Png)
            Console.WriteLine("KentekenImage(Auto, width 400): {0}x{1} written to {2} ({3} bytes)", img.Width, img.Height, file, New FileInfo(file).Length)
        End Using
        ' Three more plate kinds are drawn, with 2 and 0 as the last two arguments instead of 0
        ' and 400; only their sizes are printed and nothing is saved.
        For Each soort In {KentekenPlaatProperties.KentekenSoort.Euro_Rechthoekig, KentekenPlaatProperties.KentekenSoort.Amerikaans, KentekenPlaatProperties.KentekenSoort.BromfietsLiggend}
            Using img = KentekenFunctions.KentekenImage(soort, plate, 2, 0)
                Console.WriteLine("KentekenImage({0}, code 2): {1}x{2}", soort, img.Width, img.Height)
            End Using
        Next
    End Sub

    ''' <summary>J022-4 [fuel] [grip] [noise class] [dB] [png]: draw an EU tyre label.</summary>
    Public Shared Sub J022_4(args As String())
        ' CInt throws on text that is not a number, so the noise class and dB arguments must be
        ' numeric.
        Dim fuel = Arg(args, 0, "B"), grip = Arg(args, 1, "C"), noise = CInt(Arg(args, 2, "2")), dB = CInt(Arg(args, 3, "71"))
        Dim file = Arg(args, 4, Path.Combine(Path.GetTempPath(), "J022-4-bandenlabel.png"))
        Console.WriteLine("Format: {0}", BandenlabelFunctions.Format(fuel, grip, noise, dB))
        Using img = BandenlabelFunctions.BandenLabelImage(fuel, grip, noise, dB, 300)
            img.Save(file, Drawing.Imaging.ImageFormat.Png)
            Console.WriteLine("BandenLabelImage(width 300): {0}x{1} written to {2}", img.Width, img.Height, file)
        End Using
        ' An empty grip class is passed to show whether BandenLabelImage returns Nothing instead
        ' of an image.
        Console.WriteLine("without a grip class: {0}", If(BandenlabelFunctions.BandenLabelImage(fuel, "", noise, dB, 300) Is Nothing, "Nothing", "image"))
    End Sub

    ''' <summary>J022-5: serve an 800x600 picture from a local HTTP listener, load it by URL, resize, crop and scale it.</summary>
    Public Shared Sub J022_5(args As String())
        Dim png As Byte()
        Using bm As New Bitmap(800, 600), g = Graphics.FromImage(bm)
            ' The orange circle fills the square from (200,100) to (600,500) of the 800x600
            ' picture, centred at (400,300). CropImage below cuts out exactly that rectangle.
            g.Clear(Color.SteelBlue) : g.FillEllipse(Brushes.Orange, 200, 100, 400, 400)
            ' The PNG bytes are taken here, before the Using block disposes the bitmap and the
            ' graphics.
            png = ImageFunctions.Bitmap2ByteArray(bm)
        End Using
        ' Port 0 lets the system choose a free port. The number is read and the probe is stopped,
        ' so HttpListener can take that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Using listener As New HttpListener()
            ' The prefix ends in a slash, as HttpListener requires.
            listener.Prefixes.Add(url)
            listener.Start()
            ' IsBackground stops this thread from keeping the process alive while it is blocked
            ' waiting for a request.
            Dim server As New Threading.Thread(Sub()
                                                   ' GetContext blocks until a request arrives. When
                                                   ' listener.Stop runs at the end, the pending call
                                                   ' throws, and the Catch leaves the loop and ends the
                                                   ' thread.
                                                   While listener.IsListening
                                                       Try
                                                           Dim ctx = listener.GetContext()
                                                           ' Only /foto.png exists; any other path, such as
                                                           ' /weg.png, gets a 404.
                                                           Dim found = ctx.Request.Url.AbsolutePath = "/foto.png"
                                                           ctx.Response.StatusCode = If(found, 200, 404)
                                                           ctx.Response.ContentType = "image/png"
                                                           ' A body is written only for GET, so other methods
                                                           ' such as HEAD get the status and headers alone.
                                                           If found AndAlso ctx.Request.HttpMethod = "GET" Then ctx.Response.OutputStream.Write(png, 0, png.Length)
                                                           ctx.Response.Close()
                                                       Catch ex As Exception
                                                           Exit While
                                                       End Try
                                                   End While
                                               End Sub) With {.IsBackground = True}
            server.Start()
            ' One reachable URL and one missing URL are checked against the same local server.
            Console.WriteLine("IsUrlReachable({0}foto.png) = {1}; (…/weg.png) = {2}", url, ImageFunctions.IsUrlReachable(url & "foto.png"), ImageFunctions.IsUrlReachable(url & "weg.png"))
            Using bm = ImageFunctions.GetImageUrlAsBitmap(url & "foto.png", 5000)
                Console.WriteLine("GetImageUrlAsBitmap: {0}x{1}; missing picture gives {2}", bm.Width, bm.Height, If(ImageFunctions.GetImageUrlAsBitmap(url & "weg.png", 5000) Is Nothing, "Nothing", "a bitmap"))
                ' Six results, in the order of the six labels printed next: a resize to width 200,
                ' a resize to 400x400, a resize with extra options, a crop, and two PictureScaler
                ' modes into 300x300.
                Dim sizes = {ImageFunctions.ResizeImage(bm, 200), ImageFunctions.ResizeImage(bm, 400, 400), ImageFunctions.ResizeImage(bm, 400, 400, True, "", True),
                             ImageFunctions.CropImage(bm, New Rectangle(200, 100, 400, 400)),
                             New PictureScaler(bm, New SizeF(300, 300), PictureScaleMode.Zoom, ContentAlignment.MiddleCenter, Color.White).GetScaledImage(),
                             New PictureScaler(bm, New SizeF(300, 300), PictureScaleMode.Clip, ContentAlignment.MiddleCenter, Color.White).GetScaledImage()}
                ' The String() from ToArray converts to Object() and so fills the ParamArray
                ' itself. Each placeholder from {0} to {5} therefore gets one WIDTHxHEIGHT text.
                Console.WriteLine("ResizeImage(200) {0}; (400,400) {1}; crop (400,400) {2}; CropImage {3}; PictureScaler Zoom {4}; Clip {5}",
                                  sizes.Select(Function(b) b.Width & "x" & b.Height).ToArray())
                ' sizes(2) is the third result, the one labelled crop (400,400); (200,200) is the
                ' centre of a 400x400 image.
                Console.WriteLine("pixel at the centre after crop: {0}", sizes(2).GetPixel(200, 200))
            End Using
            ' Stopping the listener ends the server thread through its Catch.
            listener.Stop()
        End Using
    End Sub

    ''' <summary>J022-6: zip, JSON/XML/binary serialisation, encryption, HMAC signature and conversions, each as a round trip.</summary>
    Public Shared Sub J022_6(args As String())
        Dim sample = Arg(args, 0, "Kenteken 12-ABC-3, APK 2025-06-30")
        ' The 1000 repeated A's give the compressor something to shrink; with the 33-character
        ' default sample the input has 1033 characters. The comparison then checks that the round
        ' trip gives the same text.
        Dim zipped = ZipFunctions.CompressString(New String("A"c, 1000) & sample)
        Console.WriteLine("CompressString: {0} chars -> {1} bytes -> back equal: {2}", 1000 + sample.Length, zipped.Length, ZipFunctions.DecompressString(zipped) = New String("A"c, 1000) & sample)
        Dim ds As New DataSet("Order")
        ds.Tables.Add("Regels").Columns.Add("Artikel") : ds.Tables(0).Rows.Add("Remblok") : ds.Tables(0).Rows.Add("Oliefilter")
        ' CompressDataset is called twice: the length of one result is printed, and the other is
        ' decompressed to count the two rows.
        Console.WriteLine("CompressDataset: {0} bytes -> {1} rows", ZipFunctions.CompressDataset(ds).Length, ZipFunctions.DecompressDataset(ZipFunctions.CompressDataset(ds)).Tables(0).Rows.Count)
        Dim item As New CommandAndValue With {.Command = "ZOEK", .Parameter = sample}
        Dim json = SerializationFunctions.SerializeJSON(item)
        Console.WriteLine("JSON: {0} -> Parameter '{1}'", json, SerializationFunctions.DeserializeJSON(Of CommandAndValue)(json).Parameter)
        ' GetCodedJson and DeserializeCodedJson form their own pair, separate from the plain JSON
        ' calls above.
        Console.WriteLine("coded JSON -> back: {0}", SerializationFunctions.DeserializeCodedJson(Of CommandAndValue)(SerializationFunctions.GetCodedJson(item)).Command)
        ' A two-element String() goes through binary serialisation and back; index 1 is the
        ' sample.
        Console.WriteLine("binary: {0}", SerializationFunctions.DeserializeByteArray(Of String())(SerializationFunctions.SerializeByteArray(New String() {"a", sample}))(1))
        Dim xml = SerializationFunctions.SerializeXML(item)
        Console.WriteLine("XML: {0} chars -> Command '{1}'", xml.Length, SerializationFunctions.DeserializeXML(Of CommandAndValue)(xml).Command)
        ' A 24-byte key and an 8-byte IV made from ASCII text; Encrypt and Decrypt must get the
        ' same pair.
        Dim key = Text.Encoding.ASCII.GetBytes("0123456789abcdefABCDEF!!"), iv = Text.Encoding.ASCII.GetBytes("iv-12345")
        Dim secret = CryptoFunctions.Encrypt(sample, key, iv)
        Console.WriteLine("Encrypt: {0} bytes -> Decrypt: {1}", secret.Length, CryptoFunctions.Decrypt(secret, key, iv))
        ' The URL variant takes no key, so both calls rely on what the library holds itself.
        Dim urlText = CryptoFunctions.EncryptToUrl(sample)
        Console.WriteLine("EncryptToUrl: {0} -> DecryptFromUrl: {1}", urlText, CryptoFunctions.DecryptFromUrl(urlText))
        Dim sig = HmacFunctions.GetSignature(sample, "geheim")
        ' The signature is checked once with the secret it was made with and once with a different
        ' secret.
        Console.WriteLine("HMAC: {0}; valid {1}; other secret valid {2}", sig, HmacFunctions.ValidateSignature(sample, "geheim", sig), HmacFunctions.ValidateSignature(sample, "anders", sig))
        ' Guid2Ints returns a tuple, read back as Item1 to Item4 so it can be compared with 1, 2,
        ' 3, 4.
        Dim g = ConvertFunctions.Ints2Guid(1, 2, 3, 4), ints = ConvertFunctions.Guid2Ints(g)
        Console.WriteLine("Ints2Guid(1,2,3,4) = {0} -> {1},{2},{3},{4}; FixDBNullInt(DBNull, 7) = {5}; IsNullOrDefault(Guid.Empty) = {6}", g, ints.Item1, ints.Item2, ints.Item3, ints.Item4, ConvertFunctions.FixDBNullInt(DBNull.Value, 7), Guid.Empty.IsNullOrDefault())
        ' HaalParameter looks up one key, here aantal, in a semicolon-separated key=value list.
        Console.WriteLine("HaalParameter(aantal, 'artikel=A1;aantal=4;') = {0}; String2Boolean(ja) = {1}; MD5 = {2}", StringFunctions.HaalParameter("aantal", "artikel=A1;aantal=4;"), StringFunctions.String2Boolean("ja"), StringFunctions.GetMD5HashFromString(sample))
    End Sub

    ''' <summary>J022-7 [sample]: debug log to the console, the mail log to the local SMTP server, the database writer, host information (WMI).</summary>
    Public Shared Sub J022_7(args As String())
        ' A console listener is added so that anything written to the Trace listeners shows up in
        ' this output.
        Trace.Listeners.Add(New ConsoleTraceListener())
        DebugWriter.Instance.WriteLine("DebugWriter: {0}", Arg(args, 0, "order 1001 opgeslagen"))
        ' Only the second DebugWriter line is written with LogTimeInterval switched on.
        DebugWriter.Instance.LogTimeInterval = True
        DebugWriter.Instance.WriteLine("DebugWriter with time interval")
        ' The SMTP host is set before Log is called; the port is not set here, as the next line's
        ' text says.
        MailWriter.Instance.Host = Setting("SmtpHost")
        MailWriter.Instance.Log("MailWriter: {0}", Arg(args, 0, "order 1001 opgeslagen"))
        Console.WriteLine("MailWriter sent to {0} (port from system.net/mailSettings)", MailWriter.Instance.Host)
        DatabaseWriter.Instance.WriteLine("DatabaseWriter: {0}", "no output")
        Dim info As New HostInfo()
        ' GetHostInfo is called before the properties on the next line are read.
        info.GetHostInfo()
        Console.WriteLine("HostInfo: OS {0} {1}; CPU {2} x{3}; memory {4}; fingerprint {5}", info.OSDescription, info.OSVersion, info.ProcessorName, info.ProcessorCount, info.MemoryDescription, info.ProcessorFingerprint)
    End Sub

    ''' <summary>J022-8: installation info in the (Mono) registry, application path, machine id, printer DEVMODE.</summary>
    Public Shared Sub J022_8(args As String())
        Dim manager As New RegistryInstallationManager()
        ' Registered here and then read back with the same company and product names.
        manager.Register(New InstallationInfo With {.Company = "Prinevia", .ProductName = "EasyWork", .ProductVersion = "1.0.0", .SetupPath = Path.GetTempPath()})
        Dim info = manager.GetInstallationInfo("Prinevia", "EasyWork")
        Console.WriteLine("Registry: {0} {1} in {2}; valid {3}", info.ProductName, info.ProductVersion, info.SetupPath, info.IsValid)
        Console.WriteLine("ManagedApplicationDetector: {0}", New ManagedApplicationDetector(manager).GetApplicationPath())
        ' Each platform-dependent call has its own Try. A failure is printed with its exception
        ' type and message, and the next call still runs.
        Try
            Console.WriteLine("MachineIndentification: {0}", MachineIndentification.GetMachineIndentification())
        Catch ex As Exception
            Console.WriteLine("MachineIndentification: {0}: {1}", ex.GetType().Name, ex.Message)
        End Try
        Try
            Console.WriteLine("GetDevModeData: {0} bytes", Prinevia.Common.Printing.PrinterSettingsExtensions.GetDevModeData(New Drawing.Printing.PrinterSettings()).Length)
        Catch ex As Exception
            Console.WriteLine("GetDevModeData: {0}: {1}", ex.GetType().Name, ex.Message)
        End Try
        Try
            ' devmode(219) declares upper bound 219, so the array has 220 bytes; byte 68 is then
            ' set to 220, the buffer's own length.
            Dim devmode(219) As Byte
            devmode(68) = 220
            Prinevia.Common.Printing.PrinterSettingsExtensions.SetDevModeData(New Drawing.Printing.PrinterSettings(), devmode)
        Catch ex As Exception
            Console.WriteLine("SetDevModeData(220-byte DEVMODE): {0}: {1}", ex.GetType().Name, ex.Message)
        End Try
    End Sub

    ''' <summary>J022-9 [path] [query]: one JSON API answer through WebApi.ApiContext on an in-process HttpContext (no web server).</summary>
    Public Shared Sub J022_9(args As String())
        Dim output As New StringWriter()
        ' The command path follows the handler name, giving api.ashx/kenteken/12ABC3 by default.
        Dim page = "api.ashx" & Arg(args, 0, "/kenteken/12ABC3")
        ' The application root is /, and the query string defaults to x=1; the response is written
        ' into output.
        Dim worker As New Hosting.SimpleWorkerRequest("/", Path.GetTempPath(), page, Arg(args, 1, "x=1"), output)
        Dim context As New HttpContext(worker)
        Dim api As New WebApi.ApiContext(context)
        Console.WriteLine("{0} {1}: command '{2}', parameters [{3}]", api.HttpRequestMethod, page, api.CommandInfo.CommandName, String.Join(",", api.CommandInfo.Parameters))
        ' Only the kenteken command is answered with Ok, with Parameters(0) being the plate taken
        ' from the path; any other command gets NotFound.
        If api.HasCommandName("kenteken") Then api.Ok("Kenteken " & KentekenFunctions.Format(api.CommandInfo.Parameters(0)), api.CommandInfo.Parameters) Else api.NotFound("Onbekend commando")
        ' Flush pushes the response into the StringWriter before its text is printed.
        context.Response.Flush()
        Console.WriteLine("status {0} {1}: {2}", context.Response.StatusCode, context.Response.ContentType, output)
    End Sub

End Class
