' Tests of part 002 PrineviaEasyWorkCore, jobs J002-11 … J002-21, against the SQL Server stand-in (databases EasyWork and WebCatalog) and aiosmtpd.
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Business.Tires
Imports Prinevia.EasyWork.Core.Data.WebCatalog
Imports Xunit

''' <summary>
''' Tests use both the EasyWork and the WebCatalog database from the SQL fixture, and read sent mail
''' back from the SMTP fixture.
''' </summary>
Public Class P002b_EasyWorkCore
    Implements IClassFixture(Of SqlServerFixture), IClassFixture(Of SmtpFixture)

    ''' <summary>
    ''' cs reaches EasyWork, wc the WebCatalog database on the same server, and m_smtp receives sent
    ''' mail.
    ''' </summary>
    Private ReadOnly cs As String, wc As String, m_smtp As SmtpFixture

    Public Sub New(sql As SqlServerFixture, smtp As SmtpFixture)
        cs = sql.ConnectionString
        ' Works only when the connection string holds exactly "Initial Catalog=EasyWork";
        ' otherwise wc stays equal to cs.
        wc = cs.Replace("Initial Catalog=EasyWork", "Initial Catalog=WebCatalog")
        m_smtp = smtp
        ' Stops the class when the setup log names either database script.
        Assert.DoesNotContain("002_EasyWorkCore_b.sql", sql.Log)
        Assert.DoesNotContain("002_WebCatalog.sql", sql.Log)
    End Sub

    Private Shared Sub Sql(conn As String, text As String, ParamArray values As Object())
        ' Each statement runs in its own session, which is disposed right after it.
        Using s = New SqlSessionFactory(conn).OpenSession()
            s.ExecuteNonQuery(text, values)
        End Using
    End Sub

    Private Shared Function Id(conn As String, text As String, ParamArray values As Object()) As Integer
        Using s = New SqlSessionFactory(conn).OpenSession()
            ' SCOPE_IDENTITY in the same batch returns the identity made by this insert, not one
            ' made by a trigger or another session.
            Return CInt(s.ExecuteScalar(Of Object)(text & "; SELECT CAST(SCOPE_IDENTITY() AS int)", values))
        End Using
    End Function

    ''' <summary>
    ''' Lets a test choose the remote address that ASP.NET reports: output goes to a discarded
    ''' StringWriter, and GetRemoteAddress returns m_ip.
    ''' </summary>
    Private Class Request
        Inherits Web.Hosting.SimpleWorkerRequest
        Private ReadOnly m_ip As String
        Public Sub New(ip As String)
            MyBase.New("/", IO.Path.GetTempPath(), "Test.asmx", "", New IO.StringWriter())
            m_ip = ip
        End Sub
        Public Overrides Function GetRemoteAddress() As String
            Return m_ip
        End Function
    End Class

    Private Class Service
        Inherits EwBaseWebService
        Public Conn As String
        Protected Overrides Sub InitWebService()
            ' Service ID 4 matches the access rows that J002_17 inserts.
            WebServiceId = 4
        End Sub
        Public Function Login(appId As Integer, secret As String, user As String, password As String) As EwUserContext
            ' Client access is checked first; a refused host gets Nothing without a login attempt.
            Return If(HasClientAccess(Conn, appId), GetUserContext(Conn, WebServiceId, appId, secret, user, password), Nothing)
        End Function
    End Class

    ''' <summary>
    ''' The printer manager needs a logger; this one discards every message.
    ''' </summary>
    Private Class NoLog
        Implements Printers.IPrintLogger
        Public Sub Log(message As String) Implements Printers.IPrintLogger.Log
        End Sub
    End Class

    <Fact>
    Public Sub J002_11_TyresImportedQueriedAndBasketKept()
        ' A stale tyre of width 175 for client 11, two days old.
        Sql(wc, "INSERT INTO Tires (EasyTradeKlantID, InternalItemNumber, ItemNumber, Width, LastUpdated) VALUES (11, 1, 'B1757013T', 175, @p0)", Now.AddDays(-2))
        Dim dt As New DataTable()
        ' Columns added without a type hold strings, so prices arrive as text such as "89.50".
        For Each c In {"InternArtikelnr", "Artikelnr", "Artikelgroep", "Omschrijving", "ArtikelgroepOmschrijving", "Fabrikant", "Brutoprijs"}
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(2, "B2055516V", 50, "ENERGY 91V", "Michelin banden", "MICHELIN", "89.50")
        dt.Rows.Add(3, "BM2055516H", 50, "ALPIN 91H", "Michelin banden", "MICHELIN", "99,95")
        Dim tm As New TireManager(wc, 11)
        tm.ImportTiresFromEasyTrade(dt)
        ' After the import only width 205 remains, so the older 175 row is gone.
        Assert.Equal({205}, tm.GetParamValues(TireManager.TireParameter.Width, 0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!Breedte)))
        Dim tires = tm.GetTires(205, 55, 16, "V", "", "")
        ' ENERGY falls in "Algemeen", and "89.50" reads as 89.5.
        Assert.Equal("Algemeen", tires.Rows(0)!Categorie)
        Assert.Equal(89.5, CDbl(tires.Rows(0)!Verkoopprijs))
        ' The winter category returns the ALPIN tyre.
        Assert.Equal(99.0, CDbl(tm.GetTires(0, 0, 0, "", "", "Winterbanden").Rows(0)!Verkoopprijs))
        ' A query with no criteria at all returns no rows.
        Assert.Equal(0, tm.GetTires(0, 0, 0, "", "", "").Rows.Count)
        Dim user = DboUser.Create(wc, 11, 500, "jan", "pw", "Jan")
        Dim line = DboBasket.StoreInBasket(wc, user.ID, 2, 50, "B2055516V", "ENERGY", 4)
        ' Storing the same article again returns the same line and replaces its quantity, 4
        ' becoming 2.
        Assert.Equal(line, DboBasket.StoreInBasket(wc, user.ID, 2, 50, "B2055516V", "ENERGY", 2))
        DboBasket.StoreInBasket(wc, user.ID, 3, 50, "BM2055516H", "ALPIN", 1)
        ' 2 + 1 = 3 pieces in the basket.
        Assert.Equal(3.0, DboBasket.GetBasketItemCountForUser(wc, user.ID))
        DboBasket.StoreInBasket(wc, user.ID, 3, 50, "BM2055516H", "ALPIN", 0)
        ' A quantity of 0 removes the ALPIN line, leaving one.
        Assert.Equal(1, DboBasket.GetBasketForUser(wc, user.ID).Rows.Count)
        Sql(wc, "INSERT INTO EasyTradeKlantSettings (EasyTradeKlantID, Setting, Value) VALUES (11, 'ToonPrijzen', 'ja')")
        ' The stored value "ja" reads as True.
        Assert.True(DboEasyTradeKlantSettings.GetEasyTradeKlantSettingBooleanValue(wc, 11, "ToonPrijzen"))
    End Sub

    <Fact>
    Public Sub TyreNumbersReadByFixedPositions()
        Dim winter As New TireImport(1, "BM2254517H", 1, "x", "", "C", 1, 1, cs)
        ' Width, ratio and diameter come from fixed positions of "BM2254517H": 225, 45, 17.
        Assert.Equal({225, 45, 17}, {winter.Breedte, winter.Verhouding, winter.Diameter})
        Assert.Equal(("H", "Winterbanden", True), (winter.Snelheid, winter.Categorie, winter.BandOK))
        ' The description "WINTRAC 2" also puts a tyre in the winter category.
        Assert.Equal("Winterbanden", New TireImport(1, "B2055516V", 1, "WINTRAC 2", "", "C", 1, 1, cs).Categorie)
        ' With 3 as the last argument the tyre is not accepted.
        Assert.False(New TireImport(1, "B2055516V", 1, "x", "", "C", 1, 3, cs).BandOK)
    End Sub

    <Fact>
    Public Sub J002_12_MailSentWithBranchSettingsAndMicrosoft365Refused()
        ' Branch 12 sends through the SMTP fixture on the local machine.
        Sql(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam, bdr_Email, bdr_SmtpServer, bdr_SmtpPort) VALUES (12, 'Garage', 'garage@example.nl', '127.0.0.1', @p0)", m_smtp.Port)
        ' Branch 13 uses server type 1, with SmtpDomain "tenant".
        Sql(cs, "INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Email, bdr_MailServerType, bdr_SmtpDomain) VALUES (13, 'zuid@example.nl', 1, 'tenant')")
        Dim cfg = EwMailSettings.GetMailSettings(cs, 12)
        ' The sender comes from the branch settings' combined name and address.
        Dim msg As New EwMailMessage With {.FromSummary = cfg.MailFromCombined, .Subject = "Factuur", .Body = "Zie bijlage"}
        msg.AddRecipient("klant@example.nl", "Klant")
        ' Result code 0 means the send succeeded.
        Assert.Equal(0, cfg.CreateMailClient(cs, 12).Send(msg).ResultCode)
        Dim mail = m_smtp.NextMail()
        ' The captured mail shows the branch name and address in its From header.
        Assert.Contains("From: Garage <garage@example.nl>", mail)
        Assert.Contains("Subject: Factuur", mail)
        ' Branch 13 goes through Microsoft 365 sign-in, which fails.
        Dim m365 = EwMailSettings.GetMailSettings(cs, 13).CreateMailClient(cs, 13).Send(msg)
        Assert.Equal(100, m365.ResultCode)
        ' The sign-in error text reaches the result, with "tenant" from bdr_SmtpDomain as the
        ' tenant.
        Assert.Contains("tenant tenant", m365.Message)
        msg.AddRecipient("noord@example.nl", "Filiaal Noord")
        ' Writing the message to XML and back keeps its recipients.
        Assert.Equal(msg.RecipientSummary, EwMailMessage.CreateFromXml(EwMailMessage.ToXml(msg)).RecipientSummary)
        msg.Recipients.Clear()
        ' With no recipients the result code is 12.
        Assert.Equal(12, New EwMailClient(cs, 12).Send(msg).ResultCode)
    End Sub

    <Fact>
    Public Sub J002_13_SettingsGeneralDataAndSequenceNumbers()
        ' A setting that was never saved reads as Nothing.
        Assert.Null(EwOptieSettings.GetSetting(13, "Kassa", cs))
        EwOptieSettings.SaveSetting(13, "Kassa", "EPSON", cs)
        EwOptieSettings.SaveSetting(13, "Kassa", "STAR", cs)
        ' Saving the same key twice keeps the last value.
        Assert.Equal("STAR", EwOptieSettings.GetSetting(13, "Kassa", cs))
        Sql(cs, "INSERT INTO EWData (ewd_Data, ewd_Value) VALUES ('CAO', 'Special')")
        Sql(cs, "INSERT INTO CConstanten (cs_TabelNaam, cs_VeldNaam) VALUES ('LijstLayX', 'x_Nr'), ('TabelX', 'x_Nr')")
        ' The singletons read through the main connection string, so it is pointed here first and
        ' then reloaded to pick up the new rows.
        EwConfigManager.Instance.MainConnectionString = cs
        EwDataManager.Instance.Reload()
        EwConstantenManager.Instance.Reload()
        Assert.Equal("Special", EwDataManager.Instance.GetRecord("CAO").ewd_Value)
        ' x_Nr is in two tables: the plain call returns LijstLayX, and passing True returns
        ' TabelX.
        Assert.Equal(("LijstLayX", "TabelX"), (EwConstantenManager.Instance.GetTablename("x_Nr"), EwConstantenManager.Instance.GetTablename("x_Nr", True)))
        ' A comma is read as the decimal separator: "12,5" gives 12.5.
        Assert.Equal(12.5, EwAlgemeen.EigenVal("12,5"))
        ' A number formatted with N2 in the current culture reads back whatever that culture's
        ' separators are.
        Assert.Equal(1234.56, EwAlgemeen.EigenVal((1234.56).ToString("N2")))
        ' The first number for a new branch and name is 1.
        Assert.Equal(1, EwVolgnummer.GetVolgnummer(cs, 13, "Factuurnr"))
    End Sub

    <Fact>
    Public Sub NumbersCountPerBranchAndKindAndCanBeSet()
        ' Consecutive calls count up from 1.
        Assert.Equal({1, 2}, {EwVolgnummer.GetVolgnummer(cs, 1, "Nummering"), EwVolgnummer.GetVolgnummer(cs, 1, "Nummering")})
        Assert.Equal(1, EwVolgnummer.GetVolgnummer(cs, 2, "Nummering"))
        ' Counters are kept separately per branch and per name.
        Assert.Equal(1, EwVolgnummer.GetVolgnummer(cs, 1, "Nummering2"))
        Using db = New SqlSessionFactory(cs).OpenSession()
            ' The session overload continues the same counter.
            Assert.Equal(3, EwVolgnummer.GetVolgnummer(db, 1, "Nummering"))
        End Using
        ' LastVolgnummer returns 3 without advancing the counter.
        Assert.Equal(3, EwVolgnummer.LastVolgnummer(cs, 1, "Nummering"))
        Assert.True(EwVolgnummer.SetVolgnummer(cs, 1, "Nummering", 100))
        ' After setting 100 the next number is 101.
        Assert.Equal(101, EwVolgnummer.GetVolgnummer(cs, 1, "Nummering"))
        ' An unknown name cannot be set and gives False.
        Assert.False(EwVolgnummer.SetVolgnummer(cs, 1, "Onbekend", 5))
    End Sub

    <Fact>
    Public Sub J002_14_RelationsAtAddressOncePerRelationOfTheKind()
        Dim ids As New List(Of Integer)
        For Each r In {("Bakker", "9999 ZZ", "K"), ("Leverancier", "9999ZZ", "L"), ("Visser", "9999 ZZ", "K")}
            Dim rel = Id(cs, "INSERT INTO Relaties (rel_Naam) VALUES (@p0)", r.Item1)
            ids.Add(rel)
            ' Each relation gets two address rows at house number 7: one with its given postcode
            ' and one with "9999ZZ".
            Sql(cs, "INSERT INTO RelAdres (adr_Relatienr, adr_Nr, adr_Postcode) VALUES (@p0, '7', @p1), (@p0, '7', '9999ZZ')", rel, r.Item2)
            ' Rows marked K become customers; the one marked L becomes a supplier.
            If r.Item3 = "K" Then Sql(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID) VALUES (@p0, @p0, @p1)", rel, Guid.NewGuid()) _
            Else Sql(cs, "INSERT INTO RelLeveranciers (lev_Leveranciernr, lev_Relatienr, lev_GUID) VALUES (@p0, @p0, @p1)", rel, Guid.NewGuid())
        Next
        Using db = New SqlSessionFactory(cs).OpenSession()
            Dim s As New EwRelatieService(db), adres As New EwAdres("", "7", "9999ZZ", "", "")
            ' Bakker and Visser appear once each despite two addresses each, and the supplier is
            ' left out by its kind.
            Assert.Equal({"Bakker", "Visser"}, s.ZoekRelatiesOpAdres(adres, EwRelatieSoort.Klant, 0).Select(Function(r) r.Naam))
            ' Passing Bakker's number leaves Bakker out.
            Assert.Equal({ids(2)}, s.ZoekRelatiesOpAdres(adres, EwRelatieSoort.Klant, ids(0)).Select(Function(r) r.Nummer))
            ' "9999 ZZ" with a space finds the supplier whose rows both read "9999ZZ", so the
            ' space is ignored.
            Assert.Equal(EwRelatieSoort.Leverancier, s.ZoekRelatiesOpAdres(New EwAdres("", "7", "9999 ZZ", "", ""), EwRelatieSoort.Leverancier, 0).Single().Soort)
        End Using
    End Sub

    <Fact>
    Public Sub J002_15_ArticlePictureStoredReadAndResized()
        Dim file = IO.Path.GetTempFileName()
        ' Writes an 80 × 60 PNG to a temporary file.
        Using bm As New Bitmap(80, 60)
            bm.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim art = Id(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Verkort_Artikelnr, art_GUID) VALUES ('PIC-1', 'PIC1', @p0)", Guid.NewGuid())
        Assert.True(EwImageManager.SaveArtikelImageToDbByArtikelNr(cs, "PIC-1", file))
        Dim bm2 = EwImageManager.GetArtikelAfbeeldingBitmap(cs, art)
        Assert.Equal(New Size(80, 60), bm2.Size)
        ' Fitting into a 40 × 40 box keeps the ratio: 80 × 60 scaled by 0.5 gives 40 × 30.
        Assert.Equal(New Size(40, 30), EwImageManager.ResizeImage(bm2, 40, 40).Size)
        ' An unknown article gives Nothing.
        Assert.Null(EwImageManager.GetArtikelAfbeeldingBitmap(cs, art + 1000))
    End Sub

    <Fact>
    Public Sub J002_16_PrinterOfTheLayoutGroupElseTheDefault()
        ' Configuration rows are matched to the machine running the test.
        Dim host = Environment.MachineName
        Sql(cs, "INSERT INTO PLijstlayoutGroep (pllg_ID, pllg_Omschrijving) VALUES (16, 'Facturen')")
        Sql(cs, "INSERT INTO PLijstlayoutSoort (plls_Soort, plls_Groep) VALUES ('F16', 16), ('W16', 17)")
        ' Printer 160 has no group and 161 has group 16, both on this host; 162 has group 17 on
        ' another host.
        Sql(cs, "INSERT INTO PrinterConfiguratie (pc_ID, pc_Hostname, pc_LayoutGroep, pc_PrinterNaam) VALUES (160, @p0, NULL, ''), (161, @p0, 16, ''), (162, 'andere-pc', 17, '')", host)
        Using db = New SqlSessionFactory(cs).OpenSession()
            Dim pm As New Printers.PrinterManager(db, New NoLog())
            ' Layout F16 is in group 16, so printer 161 is used.
            Assert.Equal(161, pm.GetPrinterVoorLayout("F16").ID)
            ' Layout W16 is in group 17, which has no printer on this host, so printer 160 without
            ' a group is used.
            Assert.Equal(160, pm.GetPrinterVoorLayout("W16").ID)
            Assert.Null(pm.GetPrinterVoorLayout("W16").LayoutGroep)
            ' Group 17 has a printer only on the other host, so Nothing comes back.
            Assert.Null(pm.GetPrinterVoorLayoutgroep(17))
        End Using
    End Sub

    <Fact>
    Public Sub J002_17_WebServiceAccessLoginAndLog()
        Sql(cs, "INSERT INTO WebServiceAccess (WebServiceId, AppId, ClientHostIP) VALUES (4, 1, '127.0.0.1')")
        Sql(cs, "INSERT INTO WebServiceAccount (WebServiceId, AppId, AppSecret) VALUES (4, 1, 's')")
        Dim rel = Id(cs, "INSERT INTO Relaties (rel_Naam, rel_Gebruikersnaam, rel_Wachtwoord) VALUES ('Web', 'web1', 'pw')")
        ' Active customer 1701 is linked to the relation with user name web1.
        Sql(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID, kla_Actief) VALUES (1701, @p0, @p1, 1)", rel, Guid.NewGuid())
        Dim svc = Function(ip As String)
                      ' Sets HttpContext.Current before building the service, so the base class
                      ' sees the chosen address.
                      Web.HttpContext.Current = New Web.HttpContext(New Request(ip))
                      Return New Service With {.Conn = cs}
                  End Function
        ' The login "UID" followed by the customer number is accepted.
        Assert.Equal(1701, svc("127.0.0.1").Login(1, "s", "UID1701", "pw").UserId)
        ' The relation's user name works too.
        Assert.Equal(1701, svc("127.0.0.1").Login(1, "s", "web1", "pw").UserId)
        ' A wrong secret gives Nothing.
        Assert.Null(svc("127.0.0.1").Login(1, "fout", "UID1701", "pw"))
        ' Another address is refused before any login.
        Assert.Null(svc("10.0.0.9").Login(1, "s", "UID1701", "pw"))
        Dim log = New Prinevia.QuickORM.ExtSqlCommand("SELECT ResultOK, Extra FROM WebServiceLog WHERE WebServiceId = 4 ORDER BY WebServiceLogId", False, cs).GetDataTable()
        ' Seven entries are expected: five successes, then two failures.
        Assert.Equal({True, True, True, True, True, False, False}, log.Rows.Cast(Of DataRow).Select(Function(r) CBool(r!ResultOK)))
        ' The last entry records the refused application and address.
        Assert.Equal("Netwerk toegang afgewezen. Applicatie 1 voor 10.0.0.9", log.Rows(6)!Extra)
    End Sub

    <Fact>
    Public Sub J002_18_TypedRowCreatedReadAndUpdated()
        ' Creates a new stock correction for branch 18 inside a data set.
        Dim ds = DboVoorCorHeaderRow.NewVoorraadCorrectie(cs, 18)
        ' The typed row wraps the data set's first row, so setting the description changes that
        ' row and Update saves it.
        Dim kop As New DboVoorCorHeaderRow(ds.FirstTable.Rows(0)) With {.vch_Omschrijving = "Breuk"}
        ds.Update()
        Dim ds2 = DboVoorCorHeaderRow.GetVoorraadCorrectie(cs, kop.vch_Correctienr, 18)
        Dim kop2 As New DboVoorCorHeaderRow(ds2.FirstTable.Rows(0))
        ' The booking date defaults to today.
        Assert.Equal(("Breuk", Today), (kop2.vch_Omschrijving, kop2.vch_Boekingsdatum))
        kop2.vch_Kode = 2
        ds2.Update()
        ' Listing branch 18 shows the changed code 2.
        Assert.Equal(2, New DboVoorCorHeaderRow(DboVoorCorHeaderRow.GetVoorraadCorrectiesDS(cs, 0, 18).FirstTable.Rows(0)).vch_Kode)
        ' Asking for the same number in branch 19 gives Nothing.
        Assert.Null(DboVoorCorHeaderRow.GetVoorraadCorrectie(cs, kop.vch_Correctienr, 19))
        Dim conn As New Legacy.Database.AtlDbConnection()
        conn.OpenConnection(cs)
        ' A legacy connection reads the same saved description.
        Assert.Equal("Breuk", Legacy.Database.AtlDbFunctions.BuildDataRow("SELECT vch_Omschrijving FROM VoorCorHeader WHERE vch_Filiaalnr = 18", conn)(0))
        conn.CloseConnection()
    End Sub

    <Fact>
    Public Sub ClockedLabourCostsAndRateOfAWorkOrder()
        ' Creates the Klokken table for this test.
        Sql(cs, "CREATE TABLE Klokken (klkn_ID uniqueidentifier NOT NULL, klkn_Werkordernr int NOT NULL, klkn_Gebruikernr int NOT NULL, klkn_DuurInMinuten int NOT NULL, klkn_Tarief decimal(18,4) NOT NULL, klkn_Kostprijs decimal(18,4) NOT NULL)")
        ' User 1: 60 minutes, tariff 75, cost 40; user 2: 30 minutes, tariff 37.5, cost 20.
        Sql(cs, "INSERT INTO Klokken VALUES (@p0, 1801, 1, 60, 75, 40), (@p1, 1801, 2, 30, 37.5, 20)", Guid.NewGuid(), Guid.NewGuid())
        ' Totals add up the stored columns: cost 40 + 20 = 60 and tariff 75 + 37.5 = 112.5.
        Assert.Equal((60D, 112.5D), (DboKlokkenRow.GetGemaakteArbeidskostenWerkorder(cs, 1801), DboKlokkenRow.GetTotaalTariefWerkorder(cs, 1801)))
        ' For user 1 alone: 40 and 75.
        Assert.Equal((40D, 75D), (DboKlokkenRow.GetGemaakteArbeidskostenWerkorderVoorGebruiker(cs, 1801, 1), DboKlokkenRow.GetTotaalTariefWerkorderVoorGebruiker(cs, 1801, 1)))
    End Sub

    <Fact>
    Public Sub J002_19_TurnoverPerMonthAndItsIndex()
        Dim jaar = Now.Year
        ' January is 1500 this year against 1200 last year, and February 300 against 100.
        For Each f In {(19101, jaar, 1, 1500D), (19102, jaar - 1, 1, 1200D), (19103, jaar, 2, 300D), (19104, jaar - 1, 2, 100D)}
            Sql(cs, "INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Klantnr, ohh_Faktuurdatum, ohh_TotaalbedragExclBtw) VALUES (1, @p0, 1901, @p1, @p2)", f.Item1, New Date(f.Item2, f.Item3, 10), f.Item4)
        Next
        Dim info = EwAfnameInformatie.GetByKlantnr(cs, 1901)
        ' All twelve months are returned, including months with no turnover.
        Assert.Equal(12, info.OmzetDitJaar.Rows.Count)
        ' January 1500 / 1200 = 125 %, February 300 / 100 = 300 %, and March, with no turnover, 0.
        Assert.Equal({125, 300, 0}, info.Indexes.Rows.Cast(Of DataRow).Take(3).Select(Function(r) CInt(r!Index)))
        ' Cumulative through February: (1500 + 300) / (1200 + 100) = 138.5 %, which CInt turns
        ' into 138.
        Assert.Equal(138, CInt(info.Indexes.Rows(1)!IndexCumulatief))
        ' March adds no turnover, so the cumulative index stays 138.
        Assert.Equal(138, CInt(info.Indexes.Rows(2)!IndexCumulatief))
        ' Only January and February show a deviation.
        Assert.Equal({1, 2}, DboEsStatisiek.GetOmzetAfwijkingen(cs, 1901, jaar).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!Maand)))
        ' 100 was paid after 10 days and 300 after 30, while 50 is still open.
        Sql(cs, "INSERT INTO LijstLayOPDeb (opd_debnummer, opd_faktdatum, opd_Debet, opd_openstaand, laatstebetalingsdatum) VALUES (1901, @p0, 100, 0, @p1), (1901, @p0, 300, 0, @p2), (1901, @p0, 50, 50, NULL)", Today.AddDays(-60), Today.AddDays(-50), Today.AddDays(-30))
        ' Weighted by amount: (100 × 10 + 300 × 30) / 400 = 25 days; the open item is not counted.
        Assert.Equal(25.0, DboLijstLayout.GetGemiddeldeBetaaltermijn(cs, 1901, 1))
        ' Only the item with an amount still open is listed.
        Assert.Equal(1, DboLijstLayout.GetOpenstaandePostenDebiteur(cs, 1901).Rows.Count)
    End Sub

    <Fact>
    Public Sub J002_20_InvoicesPdfAndPackingSlipSearch()
        ' Customer 2001 has one invoice in 2024 and one in 2025.
        Sql(cs, "INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Klantnr, ohh_Faktuurdatum, ohh_Totaalfaktuur) VALUES (1, 20101, 2001, '2024-03-01', 100), (1, 20102, 2002, '2024-03-02', 50), (1, 20103, 2001, '2025-01-01', 10)")
        Sql(cs, "INSERT INTO OrderHistDetail (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Regelnr, ohd_Pakbonnr, ohd_Pakbondatum, ohd_Artikelnr) VALUES (1, 20101, 1, 801, '2024-02-28', 'A'), (1, 20101, 2, 802, '2024-02-29', 'B'), (1, 20102, 1, 803, '2024-02-28', 'A')")
        Sql(cs, "INSERT INTO OrderFaktuurBestand (Ofb_Filiaalnr, Ofb_Faktuurnr, Ofb_BestandPDF) VALUES (1, 20101, @p0)", New Byte() {37, 80, 68, 70})
        ' Only the 2024 invoice falls within the dates.
        Assert.Equal({20101}, DboOrderHist.GetFacturenVoorKlant(cs, 2001, #1/1/2024#, #12/31/2024#).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!ohh_Faktuurnr)))
        ' The stored PDF bytes come back base64-encoded.
        Assert.Equal("JVBERg==", DboOrderHist.GetFactuurPDF(cs, 2001, 20101))
        ' Another customer cannot fetch this invoice's PDF.
        Assert.Null(DboOrderHist.GetFactuurPDF(cs, 2002, 20101))
        ' February 2024 slips of customer 2001 are 801 and 802; 803 belongs to customer 2002's
        ' invoice.
        Assert.Equal(2, DboOrderHist.PakbonSearch(cs, 2001, #2/1/2024#, #2/29/2024#, Nothing, 0, 0).Rows.Count)
        ' Filtering on article B leaves slip 802.
        Assert.Equal(802, CInt(DboOrderHist.PakbonSearch(cs, 2001, #2/1/2024#, #2/29/2024#, "B", 0, 0).Rows.Cast(Of DataRow).Single()!ohd_Pakbonnr))
        ' Slip 801 of invoice 20101 alone.
        Assert.Equal(1, DboOrderHist.PakbonSearch(cs, 2001, #2/1/2024#, #2/29/2024#, "", 801, 20101).Rows.Count)
    End Sub

    <Fact>
    Public Sub J002_21_VolumePricesCustomerFirstThenLargestQuantity()
        Dim d0 = Today.AddDays(-5), d1 = Today.AddDays(5)
        ' For article 2101: customer 21 from 4 pieces and from 10, kinds 3 and 4 from 1 piece, and
        ' a customer 21 row that ended yesterday.
        Sql(cs, "INSERT INTO KortVerkStaffel (vkks_InternArtikelnr, vkks_Klantnr, vkks_Klantsoort, vkks_Aantal, vkks_DatumVan, vkks_DatumTot, vkks_PrijsOfKorting) VALUES " &
            "(2101, 21, 0, 4, @p0, @p1, 12), (2101, 21, 0, 10, @p0, @p1, 20), (2101, 0, 3, 1, @p0, @p1, 85), (2101, 0, 4, 1, @p0, @p1, 80), (2101, 21, 0, 1, @p0, @p2, 30)", d0, d1, Today.AddDays(-1))
        ' Encodes each row as customer × 100 + quantity, so 2104 is customer 21 from 4 pieces and
        ' 1 is a kind row from 1 piece; kind 3 and the quantity n are passed.
        Dim aantallen = Function(klant As Integer, n As Integer) DboKortVerkStaffel.GetByArtikelnrAndKlant(cs, Today, Today, 2101, klant, 3, n).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!vkks_Klantnr) * 100 + CInt(r!vkks_Aantal))
        ' At 5 pieces the customer row for 4 comes before the kind 3 row; the 10-piece row is
        ' above 5, and the expired and kind 4 rows drop out.
        Assert.Equal({2104, 1}, aantallen(21, 5))
        ' At 12 pieces the 10-piece row joins, with the larger quantity first.
        Assert.Equal({2110, 2104, 1}, aantallen(21, 12))
        ' Customer 0 gets only the kind 3 row.
        Assert.Equal({1}, aantallen(0, 12))
        ' The row that ended yesterday is listed as expired.
        Assert.Contains(2101, DboKortVerkStaffel.GetVerlopenVerkoopStaffel(cs).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!vkks_InternArtikelnr)))
    End Sub

    <Fact>
    Public Sub ActionsOfArticleOrGroupForAllOrTheKind()
        ' Rows 1 to 5: article 2201, group 22 for kinds 3 and 4, group 23, and an article row that
        ' starts tomorrow.
        Sql(cs, "INSERT INTO KortVerkActie (vkka_InternArtikelnr, vkka_Artikelgroep, vkka_Klantsoort, vkka_DatumVan, vkka_DatumTot, vkka_PrijsOfKorting) VALUES " &
            "(2201, 22, 0, @p0, @p1, 1), (0, 22, 3, @p0, @p1, 2), (0, 22, 4, @p0, @p1, 3), (0, 23, 0, @p0, @p1, 4), (2201, 22, 0, @p1, @p1, 5)", Today.AddDays(-1), Today.AddDays(1))
        ' For article 2201 in group 22 and kind 3, the article row 1 and the kind 3 group row 2
        ' remain; the result is sorted because its order is not fixed.
        Assert.Equal({1, 2}, DboKortVerkActie.GetByArtikelnrAndKlant(cs, Today, Today, 2201, 22, 3).Rows.Cast(Of DataRow).Select(Function(r) CInt(r!vkka_PrijsOfKorting)).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub NetPurchasePriceAndExchangeRate()
        Dim art = Id(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_HoofdLevnr, art_GUID) VALUES ('NET-1', 71, @p0)", Guid.NewGuid())
        ' Main supplier 71 sells at 50 less 20 % = 40; supplier 72 at 30 is ignored even though it
        ' is cheaper.
        Sql(cs, "INSERT INTO ArtikelInkoop (arti_InternArtikelnr, arti_Levnr, arti_InkoopPrijs, arti_InkoopHandelsKorting) VALUES (@p0, 71, 50, 20), (@p0, 72, 30, 0)", art)
        Assert.Equal(40D, CDec(DboArtikelInkoop.GetNettoprijsMetKorting(cs, art)!arti_Nettoprijs))
        ' Returns the main supplier's purchase row.
        Assert.Equal(71, CInt(DboArtikelInkoop.GetByArtikelNr(cs, art)!arti_Levnr))
        Sql(cs, "INSERT INTO Valuta (val_Isocode, val_Koers) VALUES ('CHF', 1.08567), ('NOK', 11.7249)")
        ' Rates are rounded to two decimals (1.08567 to 1.09, 11.7249 to 11.72), the code is
        ' trimmed, and an unknown code gives -1.
        Assert.Equal({1.09, 11.72, -1}, {DboValuta.GetKoers(cs, " CHF "), DboValuta.GetKoers(cs, "NOK"), DboValuta.GetKoers(cs, "XXX")})
    End Sub

End Class
