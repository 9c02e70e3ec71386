' Jobs J002-11 … J002-21 of part 002 PrineviaEasyWorkCore (library; the outside program passes the connection string). Each job puts in its own rows.
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Business.Tires
Imports Prinevia.EasyWork.Core.Data.WebCatalog

Partial Public Class HostJobs

    Private Shared Sub Sql02b(cs As String, sql As String, ParamArray values As Object())
        Using s = New SqlSessionFactory(cs).OpenSession()
            s.ExecuteNonQuery(sql, values)
        End Using
    End Sub

    ''' <summary>
    ''' Dumps a DataTable to the console as a header line followed by one line per row, with every
    ''' column written as name=value. For example, a table with columns A and B and one row (1, "x")
    ''' prints "title: 1 row(s)" and then "  A=1, B=x".
    ''' </summary>
    Private Shared Sub Print02b(title As String, dt As DataTable)
        ' The count is written as 0 for Nothing before the early return below, so a Nothing table
        ' still produces its header line.
        Console.WriteLine("{0}: {1} row(s)", title, If(dt Is Nothing, 0, dt.Rows.Count))
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            ' Date cells are cut to yyyy-MM-dd so that times do not appear in the output. Every
            ' other value, DBNull included, goes through ToString; DBNull prints as an empty
            ' string.
            Console.WriteLine("  " & String.Join(", ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & If(TypeOf r(c) Is Date, CDate(r(c)).ToString("yyyy-MM-dd"), r(c).ToString()))))
        Next
    End Sub

    ''' <summary>J002-11 [klantID]: EasyTrade web catalogue (database WebCatalog): tyre import and query, customer settings, a user and his basket.</summary>
    Public Shared Sub J002_11(args As String())
        ' wc is the WebCatalog connection string. klant comes from the first argument, with "7"
        ' given to Arg as the default; CInt throws if the text is not numeric.
        Dim wc = Setting("WebCatalog"), klant = CInt(Arg(args, 0, "7"))
        ' Clearing this customer's tyres first lets the job be run again without duplicating rows.
        Sql02b(wc, "DELETE FROM Tires WHERE EasyTradeKlantID = @p0", klant)
        ' Tyre 99 is dated two days back and does not appear in the import table built below
        ' (101–103). Its treatment by the import therefore shows up in the query output that
        ' follows.
        Sql02b(wc, "INSERT INTO Tires (EasyTradeKlantID, InternalItemNumber, ItemNumber, ItemDescription, Width, Ratio, Diameter, LastUpdated) VALUES (@p0, 99, 'B1757013T', 'uit het assortiment', 175, 70, 13, @p1)", klant, Now.AddDays(-2))
        Dim dt As New DataTable()
        ' Columns added by name only are of type String, so the numbers passed to Rows.Add below
        ' are stored as text; 50, for example, becomes "50".
        For Each c In {"InternArtikelnr", "Artikelnr", "Artikelgroep", "Omschrijving", "ArtikelgroepOmschrijving", "Fabrikant", "Brutoprijs"}
            dt.Columns.Add(c)
        Next
        ' Two of the three rows share the size 205/55 R16 and group 50. The third is 195/65 R15 in
        ' group 51, so the GetTires(205, 55, 16) call below can match only the first two. Prices
        ' are text with a point as the decimal mark.
        dt.Rows.Add(101, "B2055516V", 50, "ENERGY SAVER 205/55R16 91V", "Michelin banden", "MICHELIN", "89.50")
        dt.Rows.Add(102, "BM2055516H", 50, "ALPIN 205/55R16 91H", "Michelin banden", "MICHELIN", "99.95")
        dt.Rows.Add(103, "B1956515T", 51, "ECO CONTACT 195/65R15 91T", "Continental banden", "CONTINENTAL", "72.10")
        ' One TireManager, bound to this connection and customer, carries out both the import and
        ' every query below.
        Dim tm As New TireManager(wc, klant)
        tm.ImportTiresFromEasyTrade(dt)
        Print02b("widths", tm.GetParamValues(TireManager.TireParameter.Width, 0))
        Print02b("categories", tm.GetParamValues(TireManager.TireParameter.Category, 0))
        ' tires is kept because it is reused later. AddBasketFieldsByInternalItemNumber adds
        ' basket data to it, and the string built afterwards reads Artikelnr and BasketCount from
        ' its rows.
        Dim tires = tm.GetTires(205, 55, 16, "", "", "")
        Print02b("GetTires(205, 55, 16)", tires)

        ' Delete-then-insert keeps exactly two settings for this customer. Both values are stored
        ' as text ('10' and 'true'), and the reads below ask for them as a number and as a
        ' Boolean.
        Sql02b(wc, "DELETE FROM EasyTradeKlantSettings WHERE EasyTradeKlantID = @p0", klant)
        Sql02b(wc, "INSERT INTO EasyTradeKlantSettings (EasyTradeKlantID, Setting, Value) VALUES (@p0, 'MaxBasket', '10'), (@p0, 'ToonPrijzen', 'true')", klant)
        ' "Onbekend" has no row, so the third value printed is whatever the plain lookup returns
        ' for a missing setting.
        Console.WriteLine("settings: MaxBasket={0}, ToonPrijzen={1}, Onbekend='{2}'", DboEasyTradeKlantSettings.GetEasyTradeKlantSettingNumericValue(wc, klant, "MaxBasket"),
                          DboEasyTradeKlantSettings.GetEasyTradeKlantSettingBooleanValue(wc, klant, "ToonPrijzen"), DboEasyTradeKlantSettings.GetEasyTradeKlantSettingValue(wc, klant, "Onbekend"))

        ' The user is found or created under the fixed debtor number 12345. A rerun therefore
        ' finds the user created by an earlier run instead of adding another one.
        Dim user = DboUser.FindByEasyTradeKlantIDAndEasyTradeDebiteur(wc, klant, 12345)
        If user Is Nothing Then user = DboUser.Create(wc, klant, 12345, "jan", "geheim", "Jan Jansen")
        ' SetLastLogonTime is given only the ID, so the object already in hand cannot reflect the
        ' change. The next line reads the row again before LastLogon is printed.
        DboUser.SetLastLogonTime(wc, user.ID)
        user = DboUser.FindByEasyTradeKlantIDAndEasyTradeDebiteur(wc, klant, 12345)
        Console.WriteLine("user {0}: {1} ({2}), last logon {3:yyyy-MM-dd}", user.ID, user.Naam, user.Login, user.LastLogon)

        ' Only the first call's return value is kept. It is the line id later passed to
        ' DeleteFromBasketById. The next call stores the same article again with quantity 2, and
        ' the one after adds a second article with quantity 1.
        Dim line = DboBasket.StoreInBasket(wc, user.ID, 101, 50, "B2055516V", "ENERGY SAVER 205/55R16 91V", 4)
        DboBasket.StoreInBasket(wc, user.ID, 101, 50, "B2055516V", "ENERGY SAVER 205/55R16 91V", 2)
        DboBasket.StoreInBasket(wc, user.ID, 102, 50, "BM2055516H", "ALPIN 205/55R16 91H", 1)
        Console.WriteLine("basket line {0}; items in basket: {1}", line, DboBasket.GetBasketItemCountForUser(wc, user.ID))
        Print02b("GetBasketForUser", DboBasket.GetBasketForUser(wc, user.ID))
        ' The table loaded by GetTires is changed in place. The next line reads a BasketCount
        ' column from its rows, so that column must exist after this call.
        DboBasket.AddBasketFieldsByInternalItemNumber(wc, user.ID, tires)
        Console.WriteLine("tyres with basket count: " & String.Join(", ", tires.Rows.Cast(Of DataRow).Select(Function(r) r!Artikelnr & "=" & r!BasketCount)))
        ' Quantity 0 is stored for the second article, and then the first line is deleted by its
        ' id. The count printed afterwards comes after both changes.
        DboBasket.StoreInBasket(wc, user.ID, 102, 50, "BM2055516H", "ALPIN 205/55R16 91H", 0)
        DboBasket.DeleteFromBasketById(wc, line)
        Console.WriteLine("after removing both lines: {0} item(s)", DboBasket.GetBasketItemCountForUser(wc, user.ID))
    End Sub

    ''' <summary>J002-12 [to]: send an e-mail with the branch's mail settings (Bdrnaam): branch 1 over SMTP (the host's SmtpHost/SmtpPort), branch 2 through Microsoft 365.</summary>
    Public Shared Sub J002_12(args As String())
        ' cs is the main EasyWork connection string. aan, the recipient, comes from the first
        ' argument.
        Dim cs = Setting("EasyWork"), aan = Arg(args, 0, "klant@example.nl")
        Sql02b(cs, "DELETE FROM Bdrnaam WHERE bdr_Filiaalnr IN (1, 2)")
        ' Branch 1 has mail server type 0 and takes server and port from the host's own settings.
        ' CInt throws here if SmtpPort is not numeric.
        Sql02b(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam, bdr_Email, bdr_MailServerType, bdr_SmtpServer, bdr_SmtpPort) VALUES (1, 'Garage Noord', 'noord@garage.example', 0, @p0, @p1)", Setting("SmtpHost"), CInt(Setting("SmtpPort")))
        ' Branch 2 has type 1 and carries an application id, user, password and domain instead of
        ' a server and port.
        Sql02b(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam, bdr_Email, bdr_MailServerType, bdr_MailApplicationId, bdr_SmtpUser, bdr_SmtpPassword, bdr_SmtpDomain) VALUES (2, 'Garage Zuid', 'zuid@garage.example', 1, 'app-1', 'zuid@garage.example', 'secret', 'tenant-1')")
        ' Each branch's settings are read back from Bdrnaam and used to build the client for that
        ' same branch. The same message content is sent through both routes.
        For Each filiaal In {1, 2}
            Dim cfg = EwMailSettings.GetMailSettings(cs, filiaal)
            Console.WriteLine("branch {0}: type {1}, server {2}:{3}, from {4}", filiaal, cfg.MailServerType, cfg.SmtpServer, cfg.SmtpPort, cfg.MailFromCombined)
            ' The From text is MailFromCombined from the branch settings, and the subject ends in
            ' the branch number.
            Dim msg As New EwMailMessage With {.FromSummary = cfg.MailFromCombined, .Subject = "Factuur 2024-" & filiaal, .Body = "Bijgaand uw factuur."}
            msg.AddRecipient(aan, "Klant")
            ' The attachment is built in memory from UTF-8 bytes, so no file is needed.
            msg.AddAttachmentFromBytes("factuur.txt", Text.Encoding.UTF8.GetBytes("Factuur, totaal 121,00"))
            ' CreateMailClient gets the connection string and the branch again, and Send returns
            ' an EwMailResult rather than throwing for a refused message.
            Dim result As EwMailResult = cfg.CreateMailClient(cs, filiaal).Send(msg)
            ' Only the first line of the result message is printed. The message is split on CR, LF
            ' and "   at ", and empty pieces are dropped. For example, "Connection refused" + CRLF
            ' + "   at Foo()" prints "Connection refused".
            Console.WriteLine("  Send: ResultCode {0}, {1}", result.ResultCode, result.Message.Split({vbCr, vbLf, "   at "}, StringSplitOptions.RemoveEmptyEntries)(0).Trim())
            If filiaal = 1 AndAlso result.ResultCode <> 0 Then Return ' the SMTP branch refused the message: the host sends no more
        Next
        ' This message has a sender and subject but AddRecipient is never called. Its full result
        ' message is printed, without the trimming used above.
        Dim leeg As New EwMailMessage With {.FromSummary = "noord@garage.example", .Subject = "zonder ontvanger"}
        ' A client is built here directly for branch 1 instead of through CreateMailClient.
        Dim r = New EwMailClient(cs, 1).Send(leeg)
        Console.WriteLine("message without recipient: ResultCode {0}, {1}", r.ResultCode, r.Message)
        ' This point is reached only if branch 1's send above returned ResultCode 0.
        Dim smtpCfg = EwMailSettings.GetMailSettings(cs, 1)
        ' SendMailWithSettings takes a standard System.Net.Mail.MailMessage whose From is
        ' MailFrom, not the combined form used above. The "sent" line after it prints only if this
        ' call returns without an exception.
        EwMailSettings.SendMailWithSettings(smtpCfg, New Net.Mail.MailMessage(smtpCfg.MailFrom, aan, "Herinnering", "Uw auto is klaar."))
        Console.WriteLine("SendMailWithSettings: sent")
    End Sub

    ''' <summary>J002-13: settings per branch, general data (EWData, CConstanten) and sequence numbers.</summary>
    Public Shared Sub J002_13(args As String())
        Dim cs = Setting("EasyWork")
        ' The main connection string is set on the shared config instance before the managers
        ' below are used; their Reload and lookup calls take no connection string.
        EwConfigManager.Instance.MainConnectionString = cs
        ' Removing branch 3's options makes the first GetSetting run against no row. The If(...)
        ' then prints "(Nothing)" in place of a missing value.
        Sql02b(cs, "DELETE FROM OptieSettings WHERE os_Filiaal = 3")
        Console.WriteLine("GetSetting before save: {0}", If(EwOptieSettings.GetSetting(3, "KassaPrinter", cs), "(Nothing)"))
        EwOptieSettings.SaveSetting(3, "KassaPrinter", "EPSON TM-T88", cs)
        Console.WriteLine("after save: {0}", EwOptieSettings.GetSetting(3, "KassaPrinter", cs))
        ' The second save uses the same branch and key with a different value, so the next read
        ' shows what a save does to a key that already exists.
        EwOptieSettings.SaveSetting(3, "KassaPrinter", "STAR TSP100", cs)
        Console.WriteLine("after second save: {0}", EwOptieSettings.GetSetting(3, "KassaPrinter", cs))

        ' The two EWData keys are deleted and inserted again with plain SQL, outside the manager.
        ' Reload is called after the insert and before GetRecord.
        Sql02b(cs, "DELETE FROM EWData WHERE ewd_Data IN ('VasteCAONaam_2021', 'ToonBPM')")
        Sql02b(cs, "INSERT INTO EWData (ewd_Data, ewd_Value, ewd_Opmerking) VALUES ('VasteCAONaam_2021', 'Vrijheidspecial', 'CAO 2021'), ('ToonBPM', 'ja', '')")
        EwDataManager.Instance.Reload()
        Dim rec = EwDataManager.Instance.GetRecord("VasteCAONaam_2021")
        ' rec is used without a Nothing check, so this line depends on the VasteCAONaam_2021 row
        ' inserted above. The "Onbekend" key has no row.
        Console.WriteLine("EwDataManager VasteCAONaam_2021 = {0} ({1}); Onbekend is Nothing: {2}", rec.ewd_Value, rec.ewd_Opmerking, EwDataManager.Instance.GetRecord("Onbekend") Is Nothing)
        ' Each helper gets a telling input: text with a comma as the decimal mark, 2.345 rounded
        ' to two places, an article number with mixed case and the separators "-", "." and "/",
        ' and the single letter M.
        Console.WriteLine("EwAlgemeen: GetEWDATAoptie(ToonBPM) = {0}, as Boolean {1}; EigenVal(""12,5"") = {2}; EigenRound(2.345, 2) = {3}; GenereerVerkortNummer(""ab-12.3/x"") = {4}; LetterToTellerstandEenheidString(M) = {5}",
                          EwAlgemeen.GetEWDATAoptie(cs, "ToonBPM"), EwAlgemeen.GetEWDATAoptieBoolean(cs, "ToonBPM"), EwAlgemeen.EigenVal("12,5"), EwAlgemeen.EigenRound(2.345, 2), EwAlgemeen.GenereerVerkortNummer("ab-12.3/x"), EwAlgemeen.LetterToTellerstandEenheidString("M"))
        Sql02b(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr IN ('OF-123.45', 'OF12345')")
        ' Both articles have the same short number, OF12345. The lookups below use the full number
        ' and a variant that differs only in letter case and in which separators appear where.
        Sql02b(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_Omschrijving, art_GUID) VALUES ('OF12345', 'OF12345', 'Oliefilter kort', @p0), ('OF-123.45', 'OF12345', 'Oliefilter', @p1)", Guid.NewGuid(), Guid.NewGuid())
        Console.WriteLine("GetInternArtikelnr(OF-123.45) = {0}, (of.123-45) = {1}", EwAlgemeen.GetInternArtikelnr(cs, "OF-123.45"), EwAlgemeen.GetInternArtikelnr(cs, "of.123-45"))

        Sql02b(cs, "DELETE FROM CConstanten WHERE cs_VeldNaam IN ('vhk_Werkordernr', 'vhk_Klantnr')")
        ' vhk_Werkordernr is listed under two tables, LijstLayWerkorders and WerkorderHeader.
        ' GetTablename is called below both with and without the True flag, so both answers for
        ' the same field are printed.
        Sql02b(cs, "INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam) VALUES ('LijstLayWerkorders', 'vhk_Werkordernr'), ('WerkorderHeader', 'vhk_Werkordernr'), ('WerkorderHeader', 'vhk_Klantnr')")
        EwConstantenManager.Instance.Reload()
        Console.WriteLine("GetTablename(vhk_Werkordernr) = {0}; skipping list layouts = {1}; unknown = '{2}'", EwConstantenManager.Instance.GetTablename("vhk_Werkordernr"),
                          EwConstantenManager.Instance.GetTablename("vhk_Werkordernr", True), EwConstantenManager.Instance.GetTablename("xx_Onbekend"))

        ' Only the Opdrachtnummer counters are reset, for every branch, so the numbers drawn below
        ' start from whatever GetVolgnummer does when no row exists.
        Sql02b(cs, "DELETE FROM Volgnummers WHERE vn_Soort = 'Opdrachtnummer'")
        ' VB evaluates the initializers left to right, so a and b are two successive numbers for
        ' branch 1 and c is the first number for branch 2.
        Dim a = EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), b = EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), c = EwVolgnummer.GetVolgnummer(cs, 2, "Opdrachtnummer")
        Console.WriteLine("GetVolgnummer Opdrachtnummer: branch 1 {0}, {1}; branch 2 {2}; LastVolgnummer branch 1 = {3}", a, b, c, EwVolgnummer.LastVolgnummer(cs, 1, "Opdrachtnummer"))
        ' Arguments are evaluated left to right, so SetVolgnummer(…, 500) runs before the
        ' GetVolgnummer listed after it. The printed "next" value therefore follows the newly set
        ' counter. The last call uses a kind with no counter row.
        Console.WriteLine("SetVolgnummer(1, 500) = {0}, next = {1}; SetVolgnummer on an unknown kind = {2}", EwVolgnummer.SetVolgnummer(cs, 1, "Opdrachtnummer", 500), EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), EwVolgnummer.SetVolgnummer(cs, 1, "Onbekend", 1))
    End Sub

    ''' <summary>
    ''' Returns the new identity value of an INSERT. SCOPE_IDENTITY() is appended to the same batch
    ''' because it only sees inserts made in the current scope; a separate session would not see it.
    ''' CInt converts the scalar result.
    ''' </summary>
    Private Shared Function Id02b(cs As String, sql As String, ParamArray values As Object()) As Integer
        Using s = New SqlSessionFactory(cs).OpenSession()
            Return CInt(s.ExecuteScalar(Of Object)(sql & "; SELECT CAST(SCOPE_IDENTITY() AS int)", values))
        End Using
    End Function

    ''' <summary>J002-14 [postcode] [nr]: the relations at an address (customers, then suppliers), leaving out the relation being edited.</summary>
    Public Shared Sub J002_14(args As String())
        Dim cs = Setting("EasyWork"), postcode = Arg(args, 0, "1234AB"), nr = Arg(args, 1, "12")
        ' Both spellings of the postcode are removed, with and without the space, because the rows
        ' below use both.
        Sql02b(cs, "DELETE FROM RelAdres WHERE adr_Postcode IN ('1234 AB', '1234AB')")
        Dim ids As New List(Of Integer)
        ' Each array holds a name, postcode, house number and a code whose first letter picks
        ' customer (K) or supplier. Three relations are at number 12, split between the two
        ' postcode spellings and the two kinds. One customer is at number 14.
        For Each rel In {({"Bakkerij de Vries", "1234 AB", "12", "K5001"}), ({"Autoparts BV", "1234AB", "12", "L7001"}), ({"Jan de Vries", "1234 AB", "12", "K5002"}), ({"Buurman", "1234 AB", "14", "K5003"})}
            Dim id = Id02b(cs, "INSERT INTO Relaties (rel_Naam) VALUES (@p0)", rel(0))
            ids.Add(id)
            Sql02b(cs, "INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats) VALUES (@p0, 1, 'Dorpsstraat', @p1, @p2, 'Dorp')", id, rel(2), rel(1))
            ' The third relation also gets an address of kind 2, written without the space in the
            ' postcode.
            If rel(0) = "Jan de Vries" Then Sql02b(cs, "INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats) VALUES (@p0, 2, 'Dorpsstraat', '12', '1234AB', 'Dorp')", id)
            ' The code minus its first letter is the customer or supplier number. For example,
            ' "K5001" gives 5001 and "L7001" gives 7001.
            Dim nummer = CInt(rel(3).Substring(1))
            If rel(3).StartsWith("K") Then
                ' Deleting by number before inserting keeps each customer or supplier number to
                ' one row across reruns. Relaties and RelAdres rows are new on every run.
                Sql02b(cs, "DELETE FROM RelKlanten WHERE kla_Klantnr = @p0", nummer)
                Sql02b(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID) VALUES (@p0, @p1, @p2)", nummer, id, Guid.NewGuid())
            Else
                Sql02b(cs, "DELETE FROM RelLeveranciers WHERE lev_Leveranciernr = @p0", nummer)
                Sql02b(cs, "INSERT INTO RelLeveranciers (lev_Leveranciernr, lev_Relatienr, lev_GUID) VALUES (@p0, @p1, @p2)", nummer, id, Guid.NewGuid())
            End If
        Next
        Using db = New SqlSessionFactory(cs).OpenSession()
            ' One service on one session handles all three searches. The address is built from the
            ' postcode and number arguments, while the street, town and country are fixed.
            Dim service As New EwRelatieService(db), adres As New EwAdres("Dorpsstraat", nr, postcode, "Dorp", "NL")
            ' The second item of each tuple is a relation id to leave out, with 0 for none. ids(0)
            ' is the relation inserted first.
            For Each zoek In {(EwRelatieSoort.Klant, 0), (EwRelatieSoort.Klant, ids(0)), (EwRelatieSoort.Leverancier, 0)}
                Dim lijst = service.ZoekRelatiesOpAdres(adres, zoek.Item1, zoek.Item2)
                ' A zero exclusion prints nothing after the address; any other value prints "
                ' except" followed by the id.
                Console.WriteLine("{0} at {1} {2}{3}: {4}", zoek.Item1, postcode, nr, If(zoek.Item2 = 0, "", " except " & zoek.Item2),
                                  String.Join("; ", lijst.Select(Function(r) String.Format("{0} {1} (nr {2})", r.Relatienr, r.Naam, r.Nummer))))
            Next
        End Using
    End Sub

    ''' <summary>J002-15 [file]: store an article picture from a file (a 120x80 picture is drawn when no file is given), read it back, resize it; an article without picture gets the LOGO.</summary>
    Public Shared Sub J002_15(args As String())
        Dim cs = Setting("EasyWork"), file = Arg(args, 0, "")
        If file = "" Then
            ' Without a file argument, a 120x80 PNG filled with one colour is written to the temp
            ' folder. The disposals run in reverse order, so the Graphics object is released
            ' before the Bitmap.
            file = IO.Path.Combine(IO.Path.GetTempPath(), "artikel-rf100.png")
            Using bm As New Bitmap(120, 80), g = Graphics.FromImage(bm)
                g.Clear(Color.SteelBlue)
                bm.Save(file, Imaging.ImageFormat.Png)
            End Using
        End If
        Sql02b(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr IN ('RF-100', 'RF-200')")
        Sql02b(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_Omschrijving, art_GUID) VALUES ('RF-100', 'RF100', 'Ruitenwisser', @p0), ('RF-200', 'RF200', 'Ruitenwisser achter', @p1)", Guid.NewGuid(), Guid.NewGuid())
        ' Exactly one LOGO row is left, with id 1. Its bytes are a blank 64x32 PNG taken from the
        ' MemoryStream after Save.
        Sql02b(cs, "DELETE FROM Afbeeldingen WHERE afb_Naam = 'LOGO'")
        Using logo As New Bitmap(64, 32), ms As New IO.MemoryStream()
            logo.Save(ms, Imaging.ImageFormat.Png)
            Sql02b(cs, "INSERT INTO Afbeeldingen (afb_ID, afb_Naam, afb_Afbeelding) VALUES (1, 'LOGO', @p0)", ms.ToArray())
        End Using
        ' Both internal numbers are looked up from the article numbers inserted just above. The
        ' bitmap reads below use those numbers, not the article numbers.
        Dim nr100 = EwAlgemeen.GetInternArtikelnr(cs, "RF-100"), nr200 = EwAlgemeen.GetInternArtikelnr(cs, "RF-200")
        ' The first save targets RF-100. The second uses an article number that was never
        ' inserted, so its printed result shows how the method reports an unknown article.
        ' Left-to-right evaluation makes both saves finish before the bitmap is read.
        Console.WriteLine("SaveArtikelImageToDbByArtikelNr(RF-100, {0}) = {1}; unknown article = {2}", IO.Path.GetFileName(file),
                          EwImageManager.SaveArtikelImageToDbByArtikelNr(cs, "RF-100", file), EwImageManager.SaveArtikelImageToDbByArtikelNr(cs, "XX-999", file))
        Dim bm100 = EwImageManager.GetArtikelAfbeeldingBitmap(cs, nr100)
        Console.WriteLine("article RF-100 ({0}): picture {1}x{2}", nr100, bm100.Width, bm100.Height)
        ' The picture read back is resized twice: first to fit 60x60, then that result to width 30
        ' with height 0.
        Dim klein = EwImageManager.ResizeImage(bm100, 60, 60)
        Console.WriteLine("ResizeImage to fit 60x60: {0}x{1}; width 30 only: {2}", klein.Width, klein.Height, EwImageManager.ResizeImage(klein, 30, 0).Size)
        ' RF-200 never had a picture saved. The LOGO row inserted above is 64x32, so a 64x32
        ' result here matches that row.
        Dim bm200 = EwImageManager.GetArtikelAfbeeldingBitmap(cs, nr200)
        Console.WriteLine("article RF-200 ({0}) has no picture: LOGO {1}x{2}", nr200, bm200.Width, bm200.Height)
    End Sub

    ''' <summary>
    ''' Minimal IPrintLogger that writes each message to the console with an indent and a "log:"
    ''' prefix. An instance is passed to PrinterManager in J002_16.
    ''' </summary>
    Private Class PrintLog02b
        Implements Prinevia.EasyWork.Core.Printers.IPrintLogger
        Public Sub Log(message As String) Implements Prinevia.EasyWork.Core.Printers.IPrintLogger.Log
            Console.WriteLine("  log: " & message)
        End Sub
    End Class

    ''' <summary>J002-16 [layout]: the printer of this PC for a list layout (PrinterConfiguratie, keyed by the machine name); the default printer from the installed printers.</summary>
    Public Shared Sub J002_16(args As String())
        ' The machine name is the key of the PrinterConfiguratie rows, so each PC has its own
        ' rows. soort defaults to the layout kind "FAKT".
        Dim cs = Setting("EasyWork"), soort = Arg(args, 0, "FAKT"), host = Environment.MachineName
        Console.WriteLine("host {0}; installed printers: {1}", host, String.Join(", ", Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)()))
        Sql02b(cs, "DELETE FROM PrinterConfiguratie WHERE pc_Hostname = @p0", host)
        Sql02b(cs, "DELETE FROM PLijstlayoutGroep WHERE pllg_ID IN (1, 2)")
        Sql02b(cs, "DELETE FROM PLijstlayoutSoort WHERE plls_Soort IN ('FAKT', 'WO')")
        ' Two layout groups, with FAKT in group 1 and WO in group 2. Row 901 below assigns group 2
        ' to this host with no printer name.
        Sql02b(cs, "INSERT INTO PLijstlayoutGroep (pllg_ID, pllg_Omschrijving) VALUES (1, 'Facturen'), (2, 'Werkorders')")
        Sql02b(cs, "INSERT INTO PLijstlayoutSoort (plls_Soort, plls_Omschrijving, plls_Groep) VALUES ('FAKT', 'Factuur', 1), ('WO', 'Werkorder', 2)")
        Sql02b(cs, "INSERT INTO PrinterConfiguratie (pc_ID, pc_Hostname, pc_LayoutGroep, pc_PrinterNaam) VALUES (901, @p0, 2, NULL)", host)
        Using db = New SqlSessionFactory(cs).OpenSession()
            Dim pm As New Printers.PrinterManager(db, New PrintLog02b())
            ' Init runs inside a Try, so a failure is printed and the layout lookups below still
            ' run.
            Try
                pm.Init()
                Console.WriteLine("Init: default printer {0}", pm.DefaultPrinterConfiguratie?.PrinterNaam)
            Catch ex As Exception
                Console.WriteLine("Init: {0}: {1} (saving the default printer reads its DEVMODE; Mono has no PrinterSettings.GetHdevmode)", ex.GetType().Name, ex.Message)
            End Try
            ' Row 900, with no layout group and an empty printer name, is inserted through a
            ' separate session after Init has run.
            Sql02b(cs, "INSERT INTO PrinterConfiguratie (pc_ID, pc_Hostname, pc_LayoutGroep, pc_PrinterNaam) VALUES (900, @p0, NULL, '')", host)
            ' Each kind has its own Try, so a failure for the argument's kind still lets "WO" be
            ' looked up.
            For Each s In {soort, "WO"}
                Try
                    Dim pc = pm.GetPrinterVoorLayout(s)
                    Console.WriteLine("GetPrinterVoorLayout({0}): id {1}, group {2}, printer '{3}'", s, pc.ID, pc.LayoutGroep, pc.PrinterNaam)
                Catch ex As Exception
                    Console.WriteLine("GetPrinterVoorLayout({0}): {1}: {2}", s, ex.GetType().Name, ex.Message)
                End Try
            Next
            ' Neither of this host's rows (901 with group 2, 900 with none) names group 1.
            Console.WriteLine("GetPrinterVoorLayoutgroep(1) is Nothing: {0}", pm.GetPrinterVoorLayoutgroep(1) Is Nothing)
        End Using
    End Sub

    ''' <summary>
    ''' Minimal ASP.NET worker request for page KlantService.asmx at the root path, writing to a
    ''' StringWriter that is thrown away. GetRemoteAddress returns the address given to the
    ''' constructor, so code reading the client address from an HttpContext built on it sees that
    ''' value.
    ''' </summary>
    Private Class Request02b
        Inherits Web.Hosting.SimpleWorkerRequest
        Private ReadOnly m_ip As String
        Public Sub New(ip As String)
            MyBase.New("/", IO.Path.GetTempPath(), "KlantService.asmx", "", New IO.StringWriter())
            m_ip = ip
        End Sub
        Public Overrides Function GetRemoteAddress() As String
            Return m_ip
        End Function
    End Class

    ''' <summary>A company web service as the company's web projects build it on EwBaseWebService.</summary>
    Private Class KlantService02b
        Inherits EwBaseWebService
        ''' <summary>
        ''' Shared because the web methods take no connection parameter. J002_17 sets it once before
        ''' creating any instance, and every instance reads the same value.
        ''' </summary>
        Public Shared ConnectionString As String
        Protected Overrides Sub InitWebService()
            ' 3 matches the WebServiceId used by every row that J002_17 deletes and inserts.
            WebServiceId = 3
        End Sub
        <Web.Services.WebMethod()>
        Public Function ZoekKlanten(appId As Integer, appSecret As String, userName As String, password As String, zoektekst As String) As DataSet
            ' Client access is checked by application id alone, before any credentials. A Nothing
            ' result at either check becomes "refused" in the job's output.
            If Not HasClientAccess(ConnectionString, appId) Then Return Nothing
            Dim uc = GetUserContext(ConnectionString, WebServiceId, appId, appSecret, userName, password)
            If uc Is Nothing Then Return Nothing
            ' The search result is wrapped by GetResultSet with a name built from "Klanten" and
            ' the logged-in user's id.
            Return GetResultSet(DboRelKlanten.GetBySearchText(ConnectionString, zoektekst), "Klanten" & uc.UserId)
        End Function
        <Web.Services.WebMethod()>
        Public Function Verkoper(appId As Integer, appSecret As String, userName As String, password As String) As String
            ' A negative account id stops the call before the sales login is tried. Each of the
            ' three possible outcomes returns different text.
            If GetWebserviceAccountID(ConnectionString, WebServiceId, appId, appSecret) < 0 Then Return "geen account"
            Dim sc = GetSalesContext(ConnectionString, WebServiceId, appId, appSecret, userName, password)
            Return If(sc Is Nothing, "geen verkoper", "verkoper " & sc.UserId)
        End Function
    End Class

    ''' <summary>J002-17: a company web service on EwBaseWebService, called in-process from two client addresses: client access, customer and sales logins, the call log.</summary>
    Public Shared Sub J002_17(args As String())
        Dim cs = Setting("EasyWork")
        KlantService02b.ConnectionString = cs
        ' The table names come from this fixed array, and only rows of service 3 are removed.
        For Each t In {"WebServiceAccess", "WebServiceAccount", "WebServiceLog"}
            Sql02b(cs, "DELETE FROM " & t & " WHERE WebServiceId = 3")
        Next
        ' Access is granted only for application 10 from 127.0.0.1. The account row holds that
        ' application's secret.
        Sql02b(cs, "INSERT INTO WebServiceAccess (WebServiceId, AppId, ClientHostIP) VALUES (3, 10, '127.0.0.1')")
        Sql02b(cs, "INSERT INTO WebServiceAccount (WebServiceId, AppId, AppSecret) VALUES (3, 10, 'geheim-10')")
        Sql02b(cs, "DELETE FROM RelKlanten WHERE kla_Klantnr = 5101")
        Dim rel = Id02b(cs, "INSERT INTO Relaties (rel_Naam, rel_Gebruikersnaam, rel_Wachtwoord) VALUES ('Garage Klant', 'klant5101', 'pw5101')")
        ' The customer is active and has kla_MGKlantID 77, the same value used as the password in
        ' the "_MGID_" login case below.
        Sql02b(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID, kla_Actief, kla_MGKlantID) VALUES (5101, @p0, @p1, 1, 77)", rel, Guid.NewGuid())
        Sql02b(cs, "DELETE FROM VertWVertegenwoordiger WHERE vwvt_Vertegenwoordigersnr = 12")
        Sql02b(cs, "INSERT INTO VertWVertegenwoordiger (vwvt_Vertegenwoordigersnr, vwvt_Naam, vwvt_Gebruikersnaam, vwvt_Wachtwoord) VALUES (12, 'Piet Verkoop', 'piet', 'pw12')")
        ' The first three tuples log in in three ways: "UID" plus the customer number, the
        ' relation's user name, and "_MGID_" with the MG customer id. The last three each change
        ' one thing: wrong password, wrong secret, or a client address not in WebServiceAccess.
        For Each c In {("127.0.0.1", "UID5101", "pw5101", "geheim-10"), ("127.0.0.1", "klant5101", "pw5101", "geheim-10"), ("127.0.0.1", "_MGID_", "77", "geheim-10"),
                       ("127.0.0.1", "UID5101", "fout", "geheim-10"), ("127.0.0.1", "UID5101", "pw5101", "fout"), ("10.1.2.3", "UID5101", "pw5101", "geheim-10")}
            ' A new HttpContext is set before each call, so the service sees that case's client
            ' address through Request02b.
            Web.HttpContext.Current = New Web.HttpContext(New Request02b(c.Item1))
            Dim ds = New KlantService02b().ZoekKlanten(10, c.Item4, c.Item2, c.Item3, "Garage")
            Console.WriteLine("ZoekKlanten from {0} as {1}/{2}, secret {3}: {4}", c.Item1, c.Item2, c.Item3, c.Item4,
                              If(ds Is Nothing, "refused", ds.DataSetName & ": " & String.Join(", ", ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r!kla_Klantnr & " " & r!rel_Naam))))
        Next
        Web.HttpContext.Current = New Web.HttpContext(New Request02b("127.0.0.1"))
        ' All three calls come from 127.0.0.1. The second uses a wrong password and the third a
        ' wrong application secret.
        Console.WriteLine("Verkoper piet/pw12: {0}; piet/fout: {1}; wrong secret: {2}", New KlantService02b().Verkoper(10, "geheim-10", "piet", "pw12"),
                          New KlantService02b().Verkoper(10, "geheim-10", "piet", "fout"), New KlantService02b().Verkoper(10, "fout", "piet", "pw12"))
        Console.WriteLine("CheckKlantWebLogin(5101, pw5101) = {0}", DboWebService.CheckKlantWebLogin(cs, 5101, "pw5101"))
        ' The call log of service 3 is read in insert order, so the rows line up with the calls
        ' made above.
        Print02b("WebServiceLog", New Prinevia.QuickORM.ExtSqlCommand("SELECT WebServiceAccountId, ResultOK, Extra FROM WebServiceLog WHERE WebServiceId = 3 ORDER BY WebServiceLogId", False, cs).GetDataTable())
    End Sub

    ''' <summary>J002-18 [filiaal]: typed rows of EasyWork tables (VAT codes, stock-correction codes and headers: list, get, create, update) and the legacy ADO layer.</summary>
    Public Shared Sub J002_18(args As String())
        Dim cs = Setting("EasyWork"), filiaal = CInt(Arg(args, 0, "1"))
        ' The whole BTWCodes table is emptied, not just rows made by this job, and refilled with
        ' codes 0, 1 and 2.
        Sql02b(cs, "DELETE FROM BTWCodes")
        Sql02b(cs, "INSERT INTO BTWCodes (btw_Btwcode, btw_Omschrijving, btw_Percentage) VALUES (0, 'Geen BTW', 0), (1, 'Laag', 9), (2, 'Hoog', 21)")
        Sql02b(cs, "DELETE FROM VoorCorkode")
        Sql02b(cs, "INSERT INTO VoorCorkode (voor_kode, voor_omschrijving, voor_grootboekrekening) VALUES (1, 'Breuk', 7010), (2, 'Telling', 7020)")
        Console.WriteLine("DboBTWCodesRow.GetBTWCodes: " & String.Join("; ", DboBTWCodesRow.GetBTWCodes(cs).Select(Function(b) String.Format("{0} {1} {2}%", b.btw_Btwcode, b.btw_Omschrijving, b.btw_Percentage))))
        Using db = New SqlSessionFactory(cs).OpenSession()
            ' GetBTWCode is called once with a connection string and once with the open session.
            ' Code 9 was never inserted.
            Console.WriteLine("GetBTWCode(2) = {0}; GetBTWCode(9) is Nothing: {1}", DboBTWCodesRow.GetBTWCode(cs, 2).btw_Omschrijving, DboBTWCodesRow.GetBTWCode(db, 9) Is Nothing)
        End Using
        Console.WriteLine("DboVoorCorkodeRow: " & String.Join("; ", DboVoorCorkodeRow.GetVoorraadCorrectieCodes(cs).Select(Function(k) k.voor_kode & " " & k.voor_omschrijving & " gb " & k.voor_grootboekrekening)) &
                          "; code 2 = " & DboVoorCorkodeRow.GetVoorraadCorrectieCode(cs, 2).voor_omschrijving)

        ' NewVoorraadCorrectie returns a dataset holding a new header row for the branch. The
        ' wrapper writes the code and description into that row, and ds.Update stores it.
        Dim ds = DboVoorCorHeaderRow.NewVoorraadCorrectie(cs, filiaal)
        Dim kop As New DboVoorCorHeaderRow(ds.FirstTable.Rows(0)) With {.vch_Kode = 1, .vch_Omschrijving = "Breuk magazijn"}
        ds.Update()
        ' The correction number is read only after Update, from the same row the wrapper holds.
        Dim nr = kop.vch_Correctienr
        Console.WriteLine("created correction {0} of branch {1} ({2:yyyy-MM-dd})", nr, filiaal, kop.vch_Boekingsdatum)
        Dim ds2 = DboVoorCorHeaderRow.GetVoorraadCorrectie(cs, nr, filiaal)
        Dim kop2 As New DboVoorCorHeaderRow(ds2.FirstTable.Rows(0))
        Console.WriteLine("read back: code {0}, '{1}'", kop2.vch_Kode, kop2.vch_Omschrijving)
        ' The description is changed through a fresh wrapper on the reloaded dataset, and that
        ' dataset is saved with Update.
        kop2.vch_Omschrijving = "Breuk magazijn (geteld)"
        ds2.Update()
        ' The description is read a third time from a new dataset, so the printed value is what
        ' the database holds. It also prints how many corrections GetVoorraadCorrectiesDS returns
        ' for the branch, with 0 as its second argument.
        Console.WriteLine("after update: '{0}'; corrections of branch {1}: {2}", New DboVoorCorHeaderRow(DboVoorCorHeaderRow.GetVoorraadCorrectie(cs, nr, filiaal).FirstTable.Rows(0)).vch_Omschrijving,
                          filiaal, DboVoorCorHeaderRow.GetVoorraadCorrectiesDS(cs, 0, filiaal).FirstTable.Rows.Count)

        ' Only the server, user, password and database name are copied from cs into the legacy
        ' connection. No other keyword of the connection string is passed on.
        Dim csb As New SqlClient.SqlConnectionStringBuilder(cs)
        Dim conn As New Legacy.Database.AtlDbConnection With {.ServerName = csb.DataSource, .UserName = csb.UserID, .Password = csb.Password, .DatabaseName = csb.InitialCatalog}
        conn.OpenConnection()
        ' The percentage change runs inside a transaction that is rolled back. Transaction is then
        ' cleared, so the name change on the next Execute runs with no transaction set.
        conn.BeginTransaction()
        conn.Execute("UPDATE BTWCodes SET btw_Percentage = 10 WHERE btw_Btwcode = 1")
        conn.RollBack()
        conn.Transaction = Nothing
        conn.Execute("UPDATE BTWCodes SET btw_Omschrijving = 'Verlaagd' WHERE btw_Btwcode = 1")
        Dim t = Legacy.Database.AtlDbFunctions.BuildALDETOR_DataTable("SELECT btw_Btwcode, btw_Omschrijving, btw_Percentage FROM BTWCodes ORDER BY btw_Btwcode", conn)
        Dim rijen As New List(Of String)
        ' The legacy table is walked like a cursor: MoveFirst, then Row and MoveNext until EOF.
        ' Each step adds "description percentage" to the list.
        t.MoveFirst()
        While Not t.EOF()
            rijen.Add(t.Row()!btw_Omschrijving & " " & t.Row()!btw_Percentage)
            t.MoveNext()
        End While
        Console.WriteLine("legacy (rolled back the 10%, kept the new name): {0} rows: {1}", t.Count(), String.Join(", ", rijen))
        Dim meer As Boolean
        ' The query matches codes 1 and 2, those with a percentage above 0, ordered by code. meer
        ' is passed in and printed afterwards as "more rows".
        Dim dr = Legacy.Database.AtlDbFunctions.BuildDataRow("SELECT * FROM BTWCodes WHERE btw_Percentage > 0 ORDER BY btw_Btwcode", conn, meer)
        Console.WriteLine("BuildDataRow: {0}, more rows: {1}", dr!btw_Omschrijving, meer)
        conn.CloseConnection()
    End Sub

    ''' <summary>
    ''' Writes one invoice header in branch 1 after deleting any header with the same number. VAT is
    ''' fixed at 21%: 1000 excl. gives 210 VAT and 1210 in total, and -60 gives -12.60 and -72.60.
    ''' Name, salesperson name and reference are built in SQL from the numbers.
    ''' </summary>
    Private Shared Sub Factuur02b(cs As String, faktuurnr As Integer, klant As Integer, datum As Date, exclBtw As Decimal, Optional passant As Boolean = False, Optional verkoper As Integer = 0)
        Sql02b(cs, "DELETE FROM OrderHistHeader WHERE ohh_Filiaalnr = 1 AND ohh_Faktuurnr = @p0", faktuurnr)
        Sql02b(cs, "INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Klantnr, ohh_Naam, ohh_Faktuurdatum, ohh_TotaalbedragExclBtw, ohh_TotBTWBedrag, ohh_Totaalfaktuur, ohh_Passant, ohh_Verkopernr, ohh_Verkopernaam, ohh_ReferentieKlant) " &
               "VALUES (1, @p0, @p1, 'Klant ' + CAST(@p1 AS varchar(10)), @p2, @p3, @p4, @p5, @p6, @p7, 'Verkoper ' + CAST(@p7 AS varchar(10)), 'ref ' + CAST(@p0 AS varchar(10)))",
               faktuurnr, klant, datum, exclBtw, exclBtw * 0.21D, exclBtw * 1.21D, passant, verkoper)
    End Sub

    ''' <summary>
    ''' Writes one invoice line without deleting first, so callers remove the detail range
    ''' themselves. The line total is quantity times net price; for example 4 × 200 = 800 and -3 ×
    ''' 20 = -60. The packing-slip date is the date passed in.
    ''' </summary>
    Private Shared Sub Regel02b(cs As String, faktuurnr As Integer, regel As Integer, datum As Date, artikel As Integer, artikelnr As String, groep As Integer, aantal As Decimal, netto As Decimal, Optional pakbon As Integer = 0)
        Sql02b(cs, "INSERT INTO OrderHistDetail (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Regelnr, ohd_Pakbonnr, ohd_Pakbondatum, ohd_InternArtikelnr, ohd_Artikelnr, ohd_Omschrijving, ohd_ArtikelGroep, ohd_Aantal, ohd_Nettoprijs, ohd_RegelTotaal) " &
               "VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, 'Artikel ' + @p5, @p6, @p7, @p8, @p9)", faktuurnr, regel, pakbon, datum, artikel, artikelnr, groep, aantal, netto, aantal * netto)
    End Sub

    ''' <summary>J002-19 [klant]: management lists: turnover per month and its index against last year, turnover per article group, the day's returns and sales below cost, open items, stock corrections, goods-received deviations, mail-alert schedules.</summary>
    Public Shared Sub J002_19(args As String())
        ' jaar and vandaag follow the clock, so every date below is relative to when the job runs.
        Dim cs = Setting("EasyWork"), klant = CInt(Arg(args, 0, "8001")), jaar = Now.Year, vandaag = Now.Date
        ' Lines are cleared by range here because Regel02b does not delete. Headers are replaced
        ' one at a time by Factuur02b.
        Sql02b(cs, "DELETE FROM OrderHistDetail WHERE ohd_Faktuurnr BETWEEN 19001 AND 19099")
        ' This year has January 1000 and March 500. Last year has January 800, March 500 and May
        ' 200. Today there is a -60 walk-in invoice for customer 0.
        Factuur02b(cs, 19001, klant, New Date(jaar, 1, 15), 1000)
        Factuur02b(cs, 19002, klant, New Date(jaar, 3, 10), 500)
        Factuur02b(cs, 19003, klant, New Date(jaar - 1, 1, 20), 800)
        Factuur02b(cs, 19004, klant, New Date(jaar - 1, 3, 5), 500)
        Factuur02b(cs, 19005, klant, New Date(jaar - 1, 5, 5), 200)
        Factuur02b(cs, 19006, 0, vandaag, -60, True)
        ' Invoice 19001's lines add up to its header: 4 × 200 + 10 × 20 = 1000. Invoice 19003's
        ' one line is 4 × 200 = 800. Today's lines are a return of 3 OL-5, FI-9 at 7 and RM-1 at
        ' 150.
        Regel02b(cs, 19001, 1, New Date(jaar, 1, 15), 9101, "RM-1", 30, 4, 200)
        Regel02b(cs, 19001, 2, New Date(jaar, 1, 15), 9102, "OL-5", 31, 10, 20)
        Regel02b(cs, 19003, 1, New Date(jaar - 1, 1, 20), 9101, "RM-1", 30, 4, 200)
        Regel02b(cs, 19006, 1, vandaag, 9102, "OL-5", 31, -3, 20)
        Regel02b(cs, 19006, 2, vandaag, 9103, "FI-9", 31, 2, 7)
        Regel02b(cs, 19006, 3, vandaag, 9101, "RM-1", 30, 1, 150)
        Sql02b(cs, "DELETE FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr IN (9101, 9103)")
        ' Average purchase prices: FI-9 costs 8 and is sold today at 7, below cost. RM-1 costs 140
        ' and is sold at 150. Group 30, which RM-1 belongs to, gets a minimum margin of 10.
        Sql02b(cs, "INSERT INTO ArtikelVrrdGeg (avr_Filiaalnr, avr_InternArtikelnr, avr_GemiddeldeInkoopPrijs) VALUES (1, 9103, 8), (1, 9101, 140)")
        Sql02b(cs, "DELETE FROM ArtikelgroepStam WHERE artg_Artikelgroep = 30")
        Sql02b(cs, "INSERT INTO ArtikelgroepStam (artg_Artikelgroep, artg_MinimumWinstmarge) VALUES (30, 10)")

        Dim info = EwAfnameInformatie.GetByKlantnr(cs, klant)
        Console.WriteLine("GetOmzetPerMaand {0}: {1}; {2}: {3}", jaar, String.Join(" ", info.OmzetDitJaar.Rows.Cast(Of DataRow).Select(Function(r) CDec(r!Omzet).ToString("0"))),
                          jaar - 1, String.Join(" ", info.OmzetVorigJaar.Rows.Cast(Of DataRow).Select(Function(r) CDec(r!Omzet).ToString("0"))))
        ' Only months 1 to 5 are printed. Both years have turnover in some of those months.
        Console.WriteLine("EwAfnameInformatie index (month: index/cumulative): " & String.Join(", ", info.Indexes.Rows.Cast(Of DataRow).Where(Function(r) CInt(r!Maand) <= 5).Select(Function(r) r!Maand & ": " & r!Index & "/" & r!IndexCumulatief)))
        Print02b("GetOmzetAfwijkingen", DboEsStatisiek.GetOmzetAfwijkingen(cs, klant, jaar))
        ' The two periods are the full current and previous calendar years. The two GetOmzet calls
        ' differ only in their group lists, {30, 31} against {31} alone.
        Dim p1 As New EwPeriod With {.Name = "Dit jaar", .DateStart = New Date(jaar, 1, 1), .DateEnd = New Date(jaar, 12, 31)}, p2 As New EwPeriod With {.Name = "Vorig jaar", .DateStart = New Date(jaar - 1, 1, 1), .DateEnd = New Date(jaar - 1, 12, 31)}
        Print02b("DboStatistiek.GetOmzet (groups 30,31)", DboStatistiek.GetOmzet(cs, klant, {30, 31}, p1, p2))
        Print02b("DboStatistiek.GetOmzet (group 31 only)", DboStatistiek.GetOmzet(cs, klant, {31}, p1, p2))
        Print02b("GetArtikelenRetour", DboViews.GetArtikelenRetour(cs, 1, vandaag))
        Print02b("GetArtikelVerkochtOnderInkoopPrijs", DboViews.GetArtikelVerkochtOnderInkoopPrijs(cs, 1, vandaag))
        Print02b("GetArtikelVerkochtOnderWinstMarge", DboViews.GetArtikelVerkochtOnderWinstMarge(cs, 1, vandaag))
        Print02b("GetContanteCredits", DboViews.GetContanteCredits(cs, 1, vandaag))

        Sql02b(cs, "DELETE FROM LijstLayOPDeb WHERE opd_debnummer = @p0", klant)
        Sql02b(cs, "DELETE FROM RelKlanten WHERE kla_Klantnr = @p0", klant)
        Dim rel = Id02b(cs, "INSERT INTO Relaties (rel_Naam) VALUES ('Transport Oost')")
        ' The customer has a credit term of 30 days and a credit limit of 1000.
        Sql02b(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID, kla_Krediettermijn, kla_KredietLimiet) VALUES (@p0, @p1, @p2, 30, 1000)", klant, rel, Guid.NewGuid())
        ' Invoices 1 and 2 are paid: 100 days old, paid after 10 days, and 80 days old, paid after
        ' 30. Invoices 3 and 4 are open, 45 and 5 days old. Together they leave 1300 open against
        ' the 1000 limit, and only invoice 3 is older than the 30-day term.
        Sql02b(cs, "INSERT INTO LijstLayOPDeb (opd_debnummer, opd_faktnummer, opd_faktdatum, opd_Debet, opd_openstaand, laatstebetalingsdatum) VALUES " &
               "(@p0, 1, @p1, 100, 0, @p2), (@p0, 2, @p3, 300, 0, @p4), (@p0, 3, @p5, 900, 900, NULL), (@p0, 4, @p6, 400, 400, NULL)",
               klant, vandaag.AddDays(-100), vandaag.AddDays(-90), vandaag.AddDays(-80), vandaag.AddDays(-50), vandaag.AddDays(-45), vandaag.AddDays(-5))
        Print02b("GetOpenstaandePostenDebiteur", DboLijstLayout.GetOpenstaandePostenDebiteur(cs, klant))
        Console.WriteLine("GetGemiddeldeBetaaltermijn (2 years) = {0} days", DboLijstLayout.GetGemiddeldeBetaaltermijn(cs, klant, 2))
        Print02b("GetOpenstaandVervallen", DboViews.GetOpenstaandVervallen(cs))
        Print02b("GetKlantenBovenKredietlimiet", DboViews.GetKlantenBovenKredietlimiet(cs))

        Sql02b(cs, "DELETE FROM VoorCorHeader WHERE vch_Correctienr = 19")
        Sql02b(cs, "DELETE FROM VoorCorDetail WHERE vcd_Correctienr = 19")
        ' Code 1 is replaced here without a ledger account. This overwrites the row J002_18
        ' inserts for the same code.
        Sql02b(cs, "DELETE FROM VoorCorkode WHERE voor_kode = 1")
        Sql02b(cs, "INSERT INTO VoorCorkode (voor_kode, voor_omschrijving) VALUES (1, 'Telling')")
        ' The header's booking time is 09:00 today, while the query below passes today's date at
        ' midnight.
        Sql02b(cs, "INSERT INTO VoorCorHeader (vch_Filiaalnr, vch_Correctienr, vch_Boekingsdatum, vch_Kode, vch_Omschrijving) VALUES (1, 19, @p0, 1, 'Telling schap 4')", vandaag.AddHours(9))
        Sql02b(cs, "INSERT INTO VoorCorDetail (vcd_Filiaalnr, vcd_Correctienr, vcd_Regelnr, vcd_Artikelnr, vcd_Omschrijving, vcd_Aantal, vcd_BedragTotaal) VALUES (1, 19, 1, 'OL-5', 'Olie 5W30', -2, -30), (1, 19, 2, 'FI-9', 'Filter', 1, 7)")
        Print02b("GetVoorraadCorrecties", DboVoorCor.GetVoorraadCorrecties(cs, 1, vandaag))

        Sql02b(cs, "DELETE FROM GoedOntHeader WHERE goe_GoedOntnr = 19")
        Sql02b(cs, "DELETE FROM GoedOntDetail WHERE goed_GoedOntnr = 19")
        Sql02b(cs, "INSERT INTO GoedOntHeader (goe_Filiaalnr, goe_GoedOntnr, goe_Levnr, goe_Naam, goe_Boekingsdatum) VALUES (1, 19, 7001, 'Autoparts BV', @p0)", vandaag)
        Sql02b(cs, "INSERT INTO GoedOntDetail (goed_Filiaalnr, goed_GoedOntnr, goed_Regelnr, goed_InternArtikelnr, goed_Artikelnr, goed_Omschrijving, goed_Aantal, goed_AantalOntvangen, goed_Nettoprijs, goed_InkoopprijsArtikelstam) VALUES " &
               "(1, 19, 1, 9101, 'RM-1', 'Remblok', 4, 4, 140, 140), (1, 19, 2, 9102, 'OL-5', 'Olie', 10, 8, 15, 15), (1, 19, 3, 9103, 'FI-9', 'Filter', 5, 5, 8.5, 8)")
        Print02b("DboGoedOnt.GetAfwijkingen", DboGoedOnt.GetAfwijkingen(cs, vandaag.AddDays(-1)))

        ' The four mail-alert tables are emptied completely before the fixed ids below are
        ' inserted.
        For Each t In {"MailAlertProgramma", "MailAlertPlugin", "MailAlertSchedule", "MailAlertSubscription"}
            Sql02b(cs, "DELETE FROM " & t)
        Next
        Sql02b(cs, "DELETE FROM OptieGebruikers WHERE gebr_UserId IN (21, 22)")
        Sql02b(cs, "INSERT INTO OptieGebruikers (gebr_UserId, gebr_Naam) VALUES (21, 'Anna'), (22, 'Bram')")
        Sql02b(cs, "INSERT INTO MailAlertProgramma (mapr_ID, mapr_Naam) VALUES (1, 'Debiteuren'), (2, 'Voorraad')")
        ' Plug-in 3 has mapl_Actief 0, while 1 and 2 have 1.
        Sql02b(cs, "INSERT INTO MailAlertPlugin (mapl_ID, mapl_Naam, mapl_Actief) VALUES (1, 'OpenstaandVervallen', 1), (2, 'Voorraadcorrecties', 1), (3, 'Oud', 0)")
        ' Plug-in 1 has one date a week ago and one a week ahead; plug-in 2 has one today. masc_ID
        ' is not given here, and the loop below reads it from the query result.
        Sql02b(cs, "INSERT INTO MailAlertSchedule (masc_PluginID, masc_Datum) VALUES (1, @p0), (1, @p1), (2, @p2)", vandaag.AddDays(-7), vandaag.AddDays(7), vandaag)
        ' User 21 is subscribed to plug-in 1 under programme 1. User 22 is subscribed to both
        ' plug-ins, one under each programme.
        Sql02b(cs, "INSERT INTO MailAlertSubscription (masu_ProgrammaID, masu_PluginID, masu_GebruikerNr) VALUES (1, 1, 21), (1, 1, 22), (2, 2, 22)")
        Console.WriteLine("mail alerts: programmes {0}; active plug-ins {1}; users of programme 1: {2}; subscriptions of Bram to 2: {3}; all: {4}",
                          String.Join(", ", DboMailAlertProgramma.GetProgrammas(cs).Rows.Cast(Of DataRow).Select(Function(r) r!mapr_Naam)),
                          String.Join(", ", DboMailAlertPlugin.GetActivePlugins(cs).Rows.Cast(Of DataRow).Select(Function(r) r!mapl_Naam)),
                          String.Join(", ", DboMailAlertSubscription.GetUsers(cs, 1).Rows.Cast(Of DataRow).Select(Function(r) r!gebr_Naam)),
                          DboMailAlertSubscription.GetSubscriptionsByUser(cs, 2, 22).Rows.Count, DboMailAlertSubscription.GetAllSubscriptions(cs).Rows.Count)
        For Each plugin In {1, 2}
            ' The due schedules are loaded once per plug-in. Each row is passed to UpdateSchedule,
            ' the plug-in's last run is recorded, and the schedule is queried again to print what
            ' is due after the run.
            Dim due = DboMailAlertPlugin.GetPluginSchedule(cs, plugin)
            Console.WriteLine("plug-in {0}: {1} schedule(s) due, subscribers {2}", plugin, due.Rows.Count, String.Join(", ", DboMailAlertPlugin.GetPluginSubscriptions(cs, plugin).Rows.Cast(Of DataRow).Select(Function(r) r!gebr_Naam)))
            For Each r As DataRow In due.Rows
                DboMailAlertPlugin.UpdateSchedule(cs, CInt(r!masc_ID))
            Next
            DboMailAlertPlugin.UpdateLastRun(cs, plugin)
            Console.WriteLine("  after the run: {0} due", DboMailAlertPlugin.GetPluginSchedule(cs, plugin).Rows.Count)
        Next
    End Sub

    ''' <summary>J002-20 [klant]: a customer's invoices in a period, an invoice and a packing slip as stored PDF, packing-slip lines found by search, the day's credit notes per salesperson.</summary>
    Public Shared Sub J002_20(args As String())
        ' klant + 1 is used as a second customer so the per-customer filters have rows to exclude.
        Dim cs = Setting("EasyWork"), klant = CInt(Arg(args, 0, "8101")), vandaag = Now.Date
        Sql02b(cs, "DELETE FROM OrderHistDetail WHERE ohd_Faktuurnr BETWEEN 20001 AND 20099")
        ' Invoices 20001 and 20002 fall in the year queried below, and 20003 falls in the December
        ' before it. 20004 belongs to the other customer. 20005 to 20007 are today's credit notes
        ' for salespeople 5 and 6.
        Factuur02b(cs, 20001, klant, New Date(2024, 3, 1), 400, False, 5)
        Factuur02b(cs, 20002, klant, New Date(2024, 4, 10), 250, False, 5)
        Factuur02b(cs, 20003, klant, New Date(2023, 12, 20), 90, False, 5)
        Factuur02b(cs, 20004, klant + 1, New Date(2024, 3, 2), 120, False, 5)
        Factuur02b(cs, 20005, klant, vandaag, -40, False, 5)
        Factuur02b(cs, 20006, klant + 1, vandaag, -25, False, 6)
        Factuur02b(cs, 20007, klant + 1, vandaag, -10, False, 5)
        ' Each line gets its own packing slip, 700 to 703, dated a day or two before its invoice.
        ' Slip 703 belongs to the other customer's invoice.
        Regel02b(cs, 20001, 1, New Date(2024, 2, 27), 9101, "RM-1", 30, 2, 150, 700)
        Regel02b(cs, 20001, 2, New Date(2024, 2, 28), 9102, "OL-5", 31, 5, 20, 701)
        Regel02b(cs, 20002, 1, New Date(2024, 4, 9), 9102, "OL-5", 31, 5, 20, 702)
        Regel02b(cs, 20004, 1, New Date(2024, 3, 1), 9102, "OL-5", 31, 6, 20, 703)
        Print02b("GetFacturenVoorKlant 2024", DboOrderHist.GetFacturenVoorKlant(cs, klant, New Date(2024, 1, 1), New Date(2024, 12, 31)))

        Dim pdf = Text.Encoding.ASCII.GetBytes("%PDF-1.4 factuur 20001" & vbLf & "%%EOF")
        Sql02b(cs, "DELETE FROM OrderFaktuurBestand WHERE Ofb_Faktuurnr IN (20001, 20004)")
        ' The same bytes are stored for 20001 and for 20004, which belongs to the other customer.
        ' Invoice 20002 gets none.
        Sql02b(cs, "INSERT INTO OrderFaktuurBestand (Ofb_Filiaalnr, Ofb_Faktuurnr, Ofb_BestandPDF) VALUES (1, 20001, @p0), (1, 20004, @p0)", pdf)
        Dim b64 = DboOrderHist.GetFactuurPDF(cs, klant, 20001)
        ' The base64 text is decoded and its first 8 characters printed, which is the "%PDF-1.4"
        ' header. If(…, "Nothing") prints the word in place of a Nothing result.
        Console.WriteLine("GetFactuurPDF(20001): {0} base64 chars, starts '{1}'; invoice 20004 of another customer: {2}; 20002 without PDF: {3}", b64.Length,
                          Text.Encoding.ASCII.GetString(Convert.FromBase64String(b64)).Substring(0, 8), If(DboOrderHist.GetFactuurPDF(cs, klant, 20004), "Nothing"), If(DboOrderHist.GetFactuurPDF(cs, klant, 20002), "Nothing"))
        Sql02b(cs, "DELETE FROM OrderPakbonBestand WHERE Opb_Pakbonnr = 700")
        Sql02b(cs, "INSERT INTO OrderPakbonBestand (Opb_Filiaalnr, Opb_Pakbonnr, Opb_BestandPDF) VALUES (1, 700, @p0)", pdf)
        ' The packing-slip file also comes back as base64; its decoded length is printed. Branch 2
        ' has no row for slip 700.
        Dim pb = DboOrderHist.GetPakbonBestand(cs, 1, 700)
        Console.WriteLine("GetPakbonBestand(1, 700): {0} bytes; (2, 700): {1}", Convert.FromBase64String(pb).Length, If(DboOrderHist.GetPakbonBestand(cs, 2, 700), "Nothing"))
        ' The three searches use a date range only, the same range with an article number, and a
        ' full year with packing slip 700, passing Nothing as the article text.
        Print02b("PakbonSearch Feb-Apr 2024", DboOrderHist.PakbonSearch(cs, klant, New Date(2024, 2, 1), New Date(2024, 4, 30), "", 0, 0))
        Print02b("PakbonSearch article OL-5", DboOrderHist.PakbonSearch(cs, klant, New Date(2024, 2, 1), New Date(2024, 4, 30), "OL-5", 0, 0))
        Print02b("PakbonSearch packing slip 700", DboOrderHist.PakbonSearch(cs, klant, New Date(2024, 1, 1), New Date(2024, 12, 31), Nothing, 700, 0))
        ' The time 15:00 on today's date is passed, after which today's three credit notes are
        ' grouped per salesperson.
        Print02b("GetKreditNotaPerVerkoper today", DboOrderHist.GetKreditNotaPerVerkoper(cs, vandaag.AddHours(15)))
    End Sub

    ''' <summary>J002-21 [klant] [aantal]: price conditions of one article: agreements, volume prices and actions for a customer and customer kind, expired actions, the net purchase price, an exchange rate.</summary>
    Public Shared Sub J002_21(args As String())
        ' soort (customer kind 3) and groep (article group 40) are fixed. Only the customer and
        ' the quantity come from the arguments.
        Dim cs = Setting("EasyWork"), klant = CInt(Arg(args, 0, "6001")), aantal = CInt(Arg(args, 1, "5")), soort = 3, groep = 40, vandaag = Now.Date
        Sql02b(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr = 'WB-21'")
        ' The article's identity value becomes art, which the price rows below use as the internal
        ' article number. Its main supplier is 7001.
        Dim art = Id02b(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_Omschrijving, art_Artikelgroep, art_HoofdLevnr, art_GUID) VALUES ('WB-21', 'WB21', 'Wisserblad', @p0, 7001, @p1)", groep, Guid.NewGuid())
        ' All five price tables are emptied completely before the fixed rows below are inserted.
        For Each t In {"KortVerkKond", "KortVerkStaffel", "KortVerkActie", "KortInkoopActie", "KortInkoopStaffel"}
            Sql02b(cs, "DELETE FROM " & t)
        Next
        ' Four conditions: article + customer at 15% off, group + customer at 10% off, article +
        ' kind at a price of 79.95, and group + kind at 5% off. IsKorting is 1 for a discount and
        ' 0 for a price, matching the formatting in kond.
        Sql02b(cs, "INSERT INTO KortVerkKond (vkk_InternArtikelnr, vkk_Klantnr, vkk_Klantsoort, vkk_Artikelgroep, vkk_IsKorting, vkk_PrijsOfKorting) VALUES (@p0, @p1, 0, @p2, 1, 15), (0, @p1, 0, @p2, 1, 10), (@p0, 0, @p3, @p2, 0, 79.95), (0, 0, @p3, @p2, 1, 5)", art, klant, groep, soort)
        ' The customer's tiers are 12% from 4 pieces and 20% from 10, valid from 10 days ago to 10
        ' days ahead. Kind 3 has a price of 85 from 1 piece. A 30% customer tier ended 5 days ago.
        Sql02b(cs, "INSERT INTO KortVerkStaffel (vkks_InternArtikelnr, vkks_Klantnr, vkks_Klantsoort, vkks_Aantal, vkks_DatumVan, vkks_DatumTot, vkks_IsKorting, vkks_PrijsOfKorting) VALUES " &
               "(@p0, @p1, 0, 4, @p2, @p3, 1, 12), (@p0, @p1, 0, 10, @p2, @p3, 1, 20), (@p0, 0, @p4, 1, @p2, @p3, 0, 85), (@p0, @p1, 0, 1, @p5, @p6, 1, 30)", art, klant, vandaag.AddDays(-10), vandaag.AddDays(10), soort, vandaag.AddDays(-30), vandaag.AddDays(-5))
        ' Running from yesterday to 6 days ahead: 25% off the article, a price of 70 for kind 3,
        ' and a price of 60 for kind 9. A 40% article action ended yesterday.
        Sql02b(cs, "INSERT INTO KortVerkActie (vkka_InternArtikelnr, vkka_Artikelgroep, vkka_Klantsoort, vkka_DatumVan, vkka_DatumTot, vkka_IsKorting, vkka_PrijsOfKorting) VALUES " &
               "(@p0, @p1, 0, @p2, @p3, 1, 25), (0, @p1, @p4, @p2, @p3, 0, 70), (0, @p1, 9, @p2, @p3, 0, 60), (@p0, @p1, 0, @p5, @p6, 1, 40)", art, groep, vandaag.AddDays(-1), vandaag.AddDays(6), soort, vandaag.AddDays(-20), vandaag.AddDays(-1))
        ' The purchase action at 5 ended 3 days ago, and the one at 8 runs 3 more days. The volume
        ' price from 50 pieces ended yesterday.
        Sql02b(cs, "INSERT INTO KortInkoopActie (ikka_InternArtikelnr, ikka_Levnr, ikka_PrijsOfKorting, ikka_DatumTot) VALUES (@p0, 7001, 5, @p1), (@p0, 7001, 8, @p2)", art, vandaag.AddDays(-3), vandaag.AddDays(3))
        Sql02b(cs, "INSERT INTO KortInkoopStaffel (ikks_InternArtikelnr, ikks_Levnr, ikks_Aantal, ikks_PrijsOfKorting, ikks_DatumTot) VALUES (@p0, 7001, 50, 7, @p1)", art, vandaag.AddDays(-1))
        ' IsKorting is compared as CInt = 1 here, while the staffel and actie lambdas use CBool on
        ' their flags.
        Dim kond = Function(dt As DataTable) String.Join("; ", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format("art {0} klant {1} soort {2}: {3} {4}", r!vkk_InternArtikelnr, r!vkk_Klantnr, r!vkk_Klantsoort, If(CInt(r!vkk_IsKorting) = 1, "korting %", "prijs"), CDec(r!vkk_PrijsOfKorting).ToString("0.00"))))
        Console.WriteLine("article {0} (group {1}), customer {2} (kind {3})", art, groep, klant, soort)
        Console.WriteLine("KortVerkKond.GetByKlantnr: " & kond(DboKortVerkKond.GetByKlantnr(cs, klant)))
        Console.WriteLine("  by customer+group: {0} | customer+article: {1}", kond(DboKortVerkKond.GetByKlantnrAndArtikelgroep(cs, klant, groep)), kond(DboKortVerkKond.GetByKlantnrAndArtikelnr(cs, klant, art)))
        Console.WriteLine("  by kind+group: {0} | kind+article: {1}", kond(DboKortVerkKond.GetByKlantsoortAndArtikelgroep(cs, soort, groep)), kond(DboKortVerkKond.GetByKlantsoortAndArtikelnr(cs, soort, art)))
        Dim staffel = Function(dt As DataTable) String.Join("; ", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format("klant {0} from {1}: {2} {3}", r!vkks_Klantnr, r!vkks_Aantal, If(CBool(r!vkks_IsKorting), "korting %", "prijs"), CDec(r!vkks_PrijsOfKorting).ToString("0.00"))))
        ' With the default quantity 5, only the 4-piece customer tier is reached. A quantity of 12
        ' reaches both the 4-piece and the 10-piece tiers.
        For Each n In {aantal, 12}
            Console.WriteLine("KortVerkStaffel for {0} pieces: {1}", n, staffel(DboKortVerkStaffel.GetByArtikelnrAndKlant(cs, vandaag, vandaag, art, klant, soort, n)))
        Next
        ' Customer 0 is passed, so only the kind and the quantity are given to the lookup.
        Console.WriteLine("KortVerkStaffel without customer (kind {0} only): {1}", soort, staffel(DboKortVerkStaffel.GetByArtikelnrAndKlant(cs, vandaag, vandaag, art, 0, soort, aantal)))
        Console.WriteLine("KortVerkStaffel.GetByKlantnr: {0} row(s); expired volume prices: {1}", DboKortVerkStaffel.GetByKlantnr(cs, klant).Rows.Count, staffel(DboKortVerkStaffel.GetVerlopenVerkoopStaffel(cs)))
        Dim actie = Function(dt As DataTable) String.Join("; ", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Format("art {0} kind {1}: {2} {3} until {4:yyyy-MM-dd}", r!vkka_InternArtikelnr, r!vkka_Klantsoort, If(CBool(r!vkka_IsKorting), "korting %", "prijs"), CDec(r!vkka_PrijsOfKorting).ToString("0.00"), r!vkka_DatumTot)))
        Console.WriteLine("KortVerkActie for kind {0}: {1}", soort, actie(DboKortVerkActie.GetByArtikelnrAndKlant(cs, vandaag, vandaag, art, groep, soort)))
        Console.WriteLine("expired sales actions: {0}", actie(DboKortVerkActie.GetVerlopenVerkoopActies(cs)))
        Console.WriteLine("expired purchase actions: {0}; expired purchase volume prices: {1}", String.Join("; ", DboKortInkoopActie.GetVerlopenInkoopActies(cs).Rows.Cast(Of DataRow).Select(Function(r) "lev " & r!ikka_Levnr & " " & CDec(r!ikka_PrijsOfKorting).ToString("0.00"))),
                          String.Join("; ", DboKortInkoopStaffel.GetVerlopenInkoopStaffel(cs).Rows.Cast(Of DataRow).Select(Function(r) "lev " & r!ikks_Levnr & " from " & r!ikks_Aantal)))

        Sql02b(cs, "DELETE FROM ArtikelInkoop WHERE arti_InternArtikelnr = @p0", art)
        ' Supplier 7001, the article's main supplier, lists 50 with 20% trade discount, which
        ' works out to a net price of 40. Supplier 7002 lists 45 with no discount.
        Sql02b(cs, "INSERT INTO ArtikelInkoop (arti_InternArtikelnr, arti_Levnr, arti_InkoopPrijs, arti_InkoopHandelsKorting) VALUES (@p0, 7001, 50, 20), (@p0, 7002, 45, 0)", art)
        Dim ink = DboArtikelInkoop.GetByArtikelNr(cs, art), net = DboArtikelInkoop.GetNettoprijsMetKorting(cs, art)
        Console.WriteLine("purchase row of the main supplier: lev {0}, price {1:0.00}; GetNettoprijsMetKorting: {2:0.00} - {3:0.##}% = {4:0.00}", ink!arti_Levnr, ink!arti_InkoopPrijs, net!arti_InkoopPrijs, net!arti_InkoopHandelsKorting, net!arti_Nettoprijs)
        Sql02b(cs, "DELETE FROM Valuta WHERE val_Isocode IN ('USD', 'GBP')")
        Sql02b(cs, "INSERT INTO Valuta (val_Isocode, val_Omschrijving, val_Koers) VALUES ('USD', 'Dollar', 1.08567), ('GBP', 'Pond', 0.855)")
        ' " USD " is passed with spaces around the code, and XXX has no row.
        Console.WriteLine("DboValuta.GetKoers: ' USD ' = {0}, GBP = {1}, XXX = {2}", DboValuta.GetKoers(cs, " USD "), DboValuta.GetKoers(cs, "GBP"), DboValuta.GetKoers(cs, "XXX"))
    End Sub

End Class
