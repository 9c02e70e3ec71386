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

    Private Shared Sub Print02b(title As String, dt As DataTable)
        Console.WriteLine("{0}: {1} row(s)", title, If(dt Is Nothing, 0, dt.Rows.Count))
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            Console.WriteLine("  " & String.Join(", ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & If(TypeOf r(c) Is Date, CDate(r(c)).ToString("yyyy-MM-dd"), r(c).ToString()))))
        Next
    End Sub

    ''' <summary>J002-11 [klantID]: EasyTrade web catalogue (database WebCatalog): tyre import and query, customer settings, a user and his basket.</summary>
    Public Shared Sub J002_11(args As String())
        Dim wc = Setting("WebCatalog"), klant = CInt(Arg(args, 0, "7"))
        Sql02b(wc, "DELETE FROM Tires WHERE EasyTradeKlantID = @p0", klant)
        Sql02b(wc, "INSERT INTO Tires (EasyTradeKlantID, InternalItemNumber, ItemNumber, ItemDescription, Width, Ratio, Diameter, LastUpdated) VALUES (@p0, 99, 'B1757013T', 'uit het assortiment', 175, 70, 13, @p1)", klant, Now.AddDays(-2))
        Dim dt As New DataTable()
        For Each c In {"InternArtikelnr", "Artikelnr", "Artikelgroep", "Omschrijving", "ArtikelgroepOmschrijving", "Fabrikant", "Brutoprijs"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(101, "B2055516V", 50, "ENERGY SAVER 205/55R16 91V", "Michelin banden", "MICHELIN", "89.50")
        dt.Rows.Add(102, "BM2055516H", 50, "ALPIN 205/55R16 91H", "Michelin banden", "MICHELIN", "99.95")
        dt.Rows.Add(103, "B1956515T", 51, "ECO CONTACT 195/65R15 91T", "Continental banden", "CONTINENTAL", "72.10")
        Dim tm As New TireManager(wc, klant)
        tm.ImportTiresFromEasyTrade(dt)
        Print02b("widths", tm.GetParamValues(TireManager.TireParameter.Width, 0))
        Print02b("categories", tm.GetParamValues(TireManager.TireParameter.Category, 0))
        Dim tires = tm.GetTires(205, 55, 16, "", "", "")
        Print02b("GetTires(205, 55, 16)", tires)

        Sql02b(wc, "DELETE FROM EasyTradeKlantSettings WHERE EasyTradeKlantID = @p0", klant)
        Sql02b(wc, "INSERT INTO EasyTradeKlantSettings (EasyTradeKlantID, Setting, Value) VALUES (@p0, 'MaxBasket', '10'), (@p0, 'ToonPrijzen', 'true')", klant)
        Console.WriteLine("settings: MaxBasket={0}, ToonPrijzen={1}, Onbekend='{2}'", DboEasyTradeKlantSettings.GetEasyTradeKlantSettingNumericValue(wc, klant, "MaxBasket"),
                          DboEasyTradeKlantSettings.GetEasyTradeKlantSettingBooleanValue(wc, klant, "ToonPrijzen"), DboEasyTradeKlantSettings.GetEasyTradeKlantSettingValue(wc, klant, "Onbekend"))

        Dim user = DboUser.FindByEasyTradeKlantIDAndEasyTradeDebiteur(wc, klant, 12345)
        If user Is Nothing Then user = DboUser.Create(wc, klant, 12345, "jan", "geheim", "Jan Jansen")
        DboUser.SetLastLogonTime(wc, user.ID)
        user = DboUser.FindByEasyTradeKlantIDAndEasyTradeDebiteur(wc, klant, 12345)
        Console.WriteLine("user {0}: {1} ({2}), last logon {3:yyyy-MM-dd}", user.ID, user.Naam, user.Login, user.LastLogon)

        Dim line = DboBasket.StoreInBasket(wc, user.ID, 101, 50, "B2055516V", "ENERGY SAVER 205/55R16 91V", 4)
        DboBasket.StoreInBasket(wc, user.ID, 101, 50, "B2055516V", "ENERGY SAVER 205/55R16 91V", 2)
        DboBasket.StoreInBasket(wc, user.ID, 102, 50, "BM2055516H", "ALPIN 205/55R16 91H", 1)
        Console.WriteLine("basket line {0}; items in basket: {1}", line, DboBasket.GetBasketItemCountForUser(wc, user.ID))
        Print02b("GetBasketForUser", DboBasket.GetBasketForUser(wc, user.ID))
        DboBasket.AddBasketFieldsByInternalItemNumber(wc, user.ID, tires)
        Console.WriteLine("tyres with basket count: " & String.Join(", ", tires.Rows.Cast(Of DataRow).Select(Function(r) r!Artikelnr & "=" & r!BasketCount)))
        DboBasket.StoreInBasket(wc, user.ID, 102, 50, "BM2055516H", "ALPIN 205/55R16 91H", 0)
        DboBasket.DeleteFromBasketById(wc, line)
        Console.WriteLine("after removing both lines: {0} item(s)", DboBasket.GetBasketItemCountForUser(wc, user.ID))
    End Sub

    ''' <summary>J002-12 [to]: send an e-mail with the branch's mail settings (Bdrnaam): branch 1 over SMTP (the host's SmtpHost/SmtpPort), branch 2 through Microsoft 365.</summary>
    Public Shared Sub J002_12(args As String())
        Dim cs = Setting("EasyWork"), aan = Arg(args, 0, "klant@example.nl")
        Sql02b(cs, "DELETE FROM Bdrnaam WHERE bdr_Filiaalnr IN (1, 2)")
        Sql02b(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam, bdr_Email, bdr_MailServerType, bdr_SmtpServer, bdr_SmtpPort) VALUES (1, 'Garage Noord', 'noord@garage.example', 0, @p0, @p1)", Setting("SmtpHost"), CInt(Setting("SmtpPort")))
        Sql02b(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam, bdr_Email, bdr_MailServerType, bdr_MailApplicationId, bdr_SmtpUser, bdr_SmtpPassword, bdr_SmtpDomain) VALUES (2, 'Garage Zuid', 'zuid@garage.example', 1, 'app-1', 'zuid@garage.example', 'secret', 'tenant-1')")
        For Each filiaal In {1, 2}
            Dim cfg = EwMailSettings.GetMailSettings(cs, filiaal)
            Console.WriteLine("branch {0}: type {1}, server {2}:{3}, from {4}", filiaal, cfg.MailServerType, cfg.SmtpServer, cfg.SmtpPort, cfg.MailFromCombined)
            Dim msg As New EwMailMessage With {.FromSummary = cfg.MailFromCombined, .Subject = "Factuur 2024-" & filiaal, .Body = "Bijgaand uw factuur."}
            msg.AddRecipient(aan, "Klant")
            msg.AddAttachmentFromBytes("factuur.txt", Text.Encoding.UTF8.GetBytes("Factuur, totaal 121,00"))
            Dim result As EwMailResult = cfg.CreateMailClient(cs, filiaal).Send(msg)
            Console.WriteLine("  Send: ResultCode {0}, {1}", result.ResultCode, result.Message.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0))
        Next
        Dim leeg As New EwMailMessage With {.FromSummary = "noord@garage.example", .Subject = "zonder ontvanger"}
        Dim r = New EwMailClient(cs, 1).Send(leeg)
        Console.WriteLine("message without recipient: ResultCode {0}, {1}", r.ResultCode, r.Message)
        Dim smtpCfg = EwMailSettings.GetMailSettings(cs, 1)
        EwMailSettings.SendMailWithSettings(smtpCfg, New Net.Mail.MailMessage(smtpCfg.MailFrom, aan, "Herinnering", "Uw auto is klaar."))
        Console.WriteLine("SendMailWithSettings: sent")
    End Sub

    ''' <summary>J002-13: settings per branch, general data (EWData, CConstanten) and sequence numbers.</summary>
    Public Shared Sub J002_13(args As String())
        Dim cs = Setting("EasyWork")
        EwConfigManager.Instance.MainConnectionString = cs
        Sql02b(cs, "DELETE FROM OptieSettings WHERE os_Filiaal = 3")
        Console.WriteLine("GetSetting before save: {0}", If(EwOptieSettings.GetSetting(3, "KassaPrinter", cs), "(Nothing)"))
        EwOptieSettings.SaveSetting(3, "KassaPrinter", "EPSON TM-T88", cs)
        Console.WriteLine("after save: {0}", EwOptieSettings.GetSetting(3, "KassaPrinter", cs))
        EwOptieSettings.SaveSetting(3, "KassaPrinter", "STAR TSP100", cs)
        Console.WriteLine("after second save: {0}", EwOptieSettings.GetSetting(3, "KassaPrinter", cs))

        Sql02b(cs, "DELETE FROM EWData WHERE ewd_Data IN ('VasteCAONaam_2021', 'ToonBPM')")
        Sql02b(cs, "INSERT INTO EWData (ewd_Data, ewd_Value, ewd_Opmerking) VALUES ('VasteCAONaam_2021', 'Vrijheidspecial', 'CAO 2021'), ('ToonBPM', 'ja', '')")
        EwDataManager.Instance.Reload()
        Dim rec = EwDataManager.Instance.GetRecord("VasteCAONaam_2021")
        Console.WriteLine("EwDataManager VasteCAONaam_2021 = {0} ({1}); Onbekend is Nothing: {2}", rec.ewd_Value, rec.ewd_Opmerking, EwDataManager.Instance.GetRecord("Onbekend") Is Nothing)
        Console.WriteLine("EwAlgemeen: GetEWDATAoptie(ToonBPM) = {0}, as Boolean {1}; EigenVal(""12,5"") = {2}; EigenRound(2.345, 2) = {3}; GenereerVerkortNummer(""ab-12.3/x"") = {4}; LetterToTellerstandEenheidString(M) = {5}",
                          EwAlgemeen.GetEWDATAoptie(cs, "ToonBPM"), EwAlgemeen.GetEWDATAoptieBoolean(cs, "ToonBPM"), EwAlgemeen.EigenVal("12,5"), EwAlgemeen.EigenRound(2.345, 2), EwAlgemeen.GenereerVerkortNummer("ab-12.3/x"), EwAlgemeen.LetterToTellerstandEenheidString("M"))
        Sql02b(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr IN ('OF-123.45', 'OF12345')")
        Sql02b(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_Omschrijving, art_GUID) VALUES ('OF12345', 'OF12345', 'Oliefilter kort', @p0), ('OF-123.45', 'OF12345', 'Oliefilter', @p1)", Guid.NewGuid(), Guid.NewGuid())
        Console.WriteLine("GetInternArtikelnr(OF-123.45) = {0}, (of.123-45) = {1}", EwAlgemeen.GetInternArtikelnr(cs, "OF-123.45"), EwAlgemeen.GetInternArtikelnr(cs, "of.123-45"))

        Sql02b(cs, "DELETE FROM CConstanten WHERE cs_VeldNaam IN ('vhk_Werkordernr', 'vhk_Klantnr')")
        Sql02b(cs, "INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam) VALUES ('LijstLayWerkorders', 'vhk_Werkordernr'), ('WerkorderHeader', 'vhk_Werkordernr'), ('WerkorderHeader', 'vhk_Klantnr')")
        EwConstantenManager.Instance.Reload()
        Console.WriteLine("GetTablename(vhk_Werkordernr) = {0}; skipping list layouts = {1}; unknown = '{2}'", EwConstantenManager.Instance.GetTablename("vhk_Werkordernr"),
                          EwConstantenManager.Instance.GetTablename("vhk_Werkordernr", True), EwConstantenManager.Instance.GetTablename("xx_Onbekend"))

        Sql02b(cs, "DELETE FROM Volgnummers WHERE vn_Soort = 'Opdrachtnummer'")
        Dim a = EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), b = EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), c = EwVolgnummer.GetVolgnummer(cs, 2, "Opdrachtnummer")
        Console.WriteLine("GetVolgnummer Opdrachtnummer: branch 1 {0}, {1}; branch 2 {2}; LastVolgnummer branch 1 = {3}", a, b, c, EwVolgnummer.LastVolgnummer(cs, 1, "Opdrachtnummer"))
        Console.WriteLine("SetVolgnummer(1, 500) = {0}, next = {1}; SetVolgnummer on an unknown kind = {2}", EwVolgnummer.SetVolgnummer(cs, 1, "Opdrachtnummer", 500), EwVolgnummer.GetVolgnummer(cs, 1, "Opdrachtnummer"), EwVolgnummer.SetVolgnummer(cs, 1, "Onbekend", 1))
    End Sub

    Private Shared Function Id02b(cs As String, sql As String, ParamArray values As Object()) As Integer
        Using s = New SqlSessionFactory(cs).OpenSession()
            Return CInt(s.ExecuteScalar(Of Object)(sql & "; SELECT CAST(SCOPE_IDENTITY() AS int)", values))
        End Using
    End Function

    ''' <summary>J002-14 [postcode] [nr]: the relations at an address (customers, then suppliers), leaving out the relation being edited.</summary>
    Public Shared Sub J002_14(args As String())
        Dim cs = Setting("EasyWork"), postcode = Arg(args, 0, "1234AB"), nr = Arg(args, 1, "12")
        Sql02b(cs, "DELETE FROM RelAdres WHERE adr_Postcode IN ('1234 AB', '1234AB')")
        Dim ids As New List(Of Integer)
        For Each rel In {({"Bakkerij de Vries", "1234 AB", "12", "K5001"}), ({"Autoparts BV", "1234AB", "12", "L7001"}), ({"Jan de Vries", "1234 AB", "12", "K5002"}), ({"Buurman", "1234 AB", "14", "K5003"})}
            Dim id = Id02b(cs, "INSERT INTO Relaties (rel_Naam) VALUES (@p0)", rel(0))
            ids.Add(id)
            Sql02b(cs, "INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats) VALUES (@p0, 1, 'Dorpsstraat', @p1, @p2, 'Dorp')", id, rel(2), rel(1))
            If rel(0) = "Jan de Vries" Then Sql02b(cs, "INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats) VALUES (@p0, 2, 'Dorpsstraat', '12', '1234AB', 'Dorp')", id)
            Dim nummer = CInt(rel(3).Substring(1))
            If rel(3).StartsWith("K") Then
                Sql02b(cs, "DELETE FROM RelKlanten WHERE kla_Klantnr = @p0", nummer)
                Sql02b(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID) VALUES (@p0, @p1, @p2)", nummer, id, Guid.NewGuid())
            Else
                Sql02b(cs, "DELETE FROM RelLeveranciers WHERE lev_Leveranciernr = @p0", nummer)
                Sql02b(cs, "INSERT INTO RelLeveranciers (lev_Leveranciernr, lev_Relatienr, lev_GUID) VALUES (@p0, @p1, @p2)", nummer, id, Guid.NewGuid())
            End If
        Next
        Using db = New SqlSessionFactory(cs).OpenSession()
            Dim service As New EwRelatieService(db), adres As New EwAdres("Dorpsstraat", nr, postcode, "Dorp", "NL")
            For Each zoek In {(EwRelatieSoort.Klant, 0), (EwRelatieSoort.Klant, ids(0)), (EwRelatieSoort.Leverancier, 0)}
                Dim lijst = service.ZoekRelatiesOpAdres(adres, zoek.Item1, zoek.Item2)
                Console.WriteLine("{0} at {1} {2}{3}: {4}", zoek.Item1, postcode, nr, If(zoek.Item2 = 0, "", " except " & zoek.Item2),
                                  String.Join("; ", lijst.Select(Function(r) String.Format("{0} {1} (nr {2})", r.Relatienr, r.Naam, r.Nummer))))
            Next
        End Using
    End Sub

    ''' <summary>J002-15 [file]: store an article picture from a file (a 120x80 picture is drawn when no file is given), read it back, resize it; an article without picture gets the LOGO.</summary>
    Public Shared Sub J002_15(args As String())
        Dim cs = Setting("EasyWork"), file = Arg(args, 0, "")
        If file = "" Then
            file = IO.Path.Combine(IO.Path.GetTempPath(), "artikel-rf100.png")
            Using bm As New Bitmap(120, 80), g = Graphics.FromImage(bm)
                g.Clear(Color.SteelBlue)
                bm.Save(file, Imaging.ImageFormat.Png)
            End Using
        End If
        Sql02b(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr IN ('RF-100', 'RF-200')")
        Sql02b(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_Omschrijving, art_GUID) VALUES ('RF-100', 'RF100', 'Ruitenwisser', @p0), ('RF-200', 'RF200', 'Ruitenwisser achter', @p1)", Guid.NewGuid(), Guid.NewGuid())
        Sql02b(cs, "DELETE FROM Afbeeldingen WHERE afb_Naam = 'LOGO'")
        Using logo As New Bitmap(64, 32), ms As New IO.MemoryStream()
            logo.Save(ms, Imaging.ImageFormat.Png)
            Sql02b(cs, "INSERT INTO Afbeeldingen (afb_ID, afb_Naam, afb_Afbeelding) VALUES (1, 'LOGO', @p0)", ms.ToArray())
        End Using
        Dim nr100 = EwAlgemeen.GetInternArtikelnr(cs, "RF-100"), nr200 = EwAlgemeen.GetInternArtikelnr(cs, "RF-200")
        Console.WriteLine("SaveArtikelImageToDbByArtikelNr(RF-100, {0}) = {1}; unknown article = {2}", IO.Path.GetFileName(file),
                          EwImageManager.SaveArtikelImageToDbByArtikelNr(cs, "RF-100", file), EwImageManager.SaveArtikelImageToDbByArtikelNr(cs, "XX-999", file))
        Dim bm100 = EwImageManager.GetArtikelAfbeeldingBitmap(cs, nr100)
        Console.WriteLine("article RF-100 ({0}): picture {1}x{2}", nr100, bm100.Width, bm100.Height)
        Dim klein = EwImageManager.ResizeImage(bm100, 60, 60)
        Console.WriteLine("ResizeImage to fit 60x60: {0}x{1}; width 30 only: {2}", klein.Width, klein.Height, EwImageManager.ResizeImage(klein, 30, 0).Size)
        Dim bm200 = EwImageManager.GetArtikelAfbeeldingBitmap(cs, nr200)
        Console.WriteLine("article RF-200 ({0}) has no picture: LOGO {1}x{2}", nr200, bm200.Width, bm200.Height)
    End Sub

End Class
