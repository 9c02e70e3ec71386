' Tests of part 028 PrineviaRDW: the RDW services through Diensten against the stand-ins (stubs/Services, database/); the service URLs are pointed at the fixture.
Imports System.Configuration
Imports System.Text.RegularExpressions
Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports Prinevia.RDW
Imports Xunit

Public Class P028_RDW
    Implements IClassFixture(Of ServicesFixture), IClassFixture(Of SqlServerFixture)

    ''' <summary>
    ''' Klant goes into every APK and stock request as RDCNummer and is written as Rdc_Deelnemersnr
    ''' in the settings test. Ki is used both as KINummerMelding in approvals and rejections and as
    ''' the KINummer looked up in the inspection-body test.
    ''' </summary>
    Private Const Klant As String = "4711", Ki As String = "K1234"
    ''' <summary>
    ''' Connection string of the SQL Server fixture, used by the tests that reach the database
    ''' through ApkGebrekService, cRDWVast, DienstenDirect, DienstenLogger and ExtDbContext.
    ''' </summary>
    Private ReadOnly m_cs As String
    ''' <summary>
    ''' xUnit builds a new class instance for each test, so each test gets its own Diensten. The
    ''' False first argument is the case that ProviderSwitchAndEndpointFix expects to rewrite proxy
    ''' URLs to the third tuple item rather than the fourth.
    ''' </summary>
    Private ReadOnly m_rdw As New Diensten(False, IO.Path.GetTempPath())

    Public Sub New(services As ServicesFixture, sql As SqlServerFixture)
        m_cs = sql.ConnectionString
        ' The settings singleton is reached by reflection on the assembly that holds Diensten. The
        ' changes made here persist for the whole process and are not undone when the test ends.
        Dim instellingen = CType(GetType(Diensten).Assembly.GetType("Prinevia.RDW.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        For Each p As SettingsProperty In instellingen.Properties
            ' TryCast yields Nothing for settings that are not strings, so only string settings
            ' are considered.
            Dim waarde = TryCast(instellingen(p.Name), String)
            ' The regex matches the scheme and the host (with any port) up to the first slash
            ' after it, so only that part is swapped for services.Url. For example, a value with
            ' any host and the path /bpm/2.0/acc becomes services.Url followed by /bpm/2.0/acc.
            ' The path is kept, so the fixture can tell the services apart.
            If waarde IsNot Nothing AndAlso waarde.StartsWith("http") Then instellingen(p.Name) = Regex.Replace(waarde, "^https?://[^/]+", services.Url)
        Next
        ' The ROB methods in tests 17 and 18 take no username or password, so the bearer token and
        ' customer data must be set on the instance before they run.
        m_rdw.ROB_Bearer = "token" : m_rdw.ROB_Klantnummer = 12345 : m_rdw.ROB_Contactpersoon = "J. de Vries"
    End Sub

    ''' <summary>
    ''' Turns an InlineData provider name into RDW_Provider. Enum.Parse is case-sensitive here, and
    ''' a name that is not a member throws ArgumentException.
    ''' </summary>
    Private Shared Function P(naam As String) As RDW_Provider
        Return CType([Enum].Parse(GetType(RDW_Provider), naam), RDW_Provider)
    End Function

    ''' <summary>
    ''' Builds a complete approval request and returns the Result without asserting, so each caller
    ''' checks OK itself. data is ByRef so that the caller can read the Antwoord that the call fills
    ''' in.
    ''' </summary>
    Private Function Goedkeuren(provider As RDW_Provider, kenteken As String, meldcode As String, stand As Integer, ByRef data As dataEKIAPK_MeldingGoedkeuringAPK) As Diensten.Result
        data = New dataEKIAPK_MeldingGoedkeuringAPK
        With data.Aanvraag
            .RDCNummer = Klant : .Kenteken = kenteken : .Meldcode = meldcode : .KINummerMelding = Ki : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234"
            .Tellerstand = stand : .Klantreferentie = "WO" : .AdresSteekproef = New RDW_Adres With {.Straat = "Industrieweg", .Huisnummer = "5", .Postcode = "5678CD", .Woonplaats = "Werkdorp"}
            .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekActie = "ADV", .GebrekIdentificatie = "AC1", .GebrekAantal = 1})
        End With
        Return m_rdw.dienstEKIAPK_MeldingGoedkeuringAPK(data, provider, "garage", "geheim")
    End Function

    ''' <summary>
    ''' Always rejects VGK23B with meldcode 7788 and asserts OK here, so a failed rejection fails
    ''' the calling test at this point. The action is AFK in test 1 and REP in test 2, and defect
    ''' 205 is what test 2 later reads back.
    ''' </summary>
    Private Function Afkeuren(provider As RDW_Provider, actie As String) As dataEKIAPK_MeldingAfkeuringAPK
        Dim data As New dataEKIAPK_MeldingAfkeuringAPK
        With data.Aanvraag
            .RDCNummer = Klant : .Kenteken = "VGK23B" : .Meldcode = "7788" : .KINummerMelding = Ki : .PasnummerKeurmeester = "123456" : .PincodeKeurmeester = "1234" : .Tellerstand = 160000
            .VoertuigGebreken.Add(New RDW_VoertuigGebrek With {.GebrekActie = actie, .GebrekIdentificatie = "205", .GebrekAantal = 2})
        End With
        Assert.True(m_rdw.dienstEKIAPK_MeldingAfkeuringAPK(data, provider, "garage", "geheim").OK)
        Return data
    End Function

    ''' <summary>
    ''' Puts a vehicle into company stock under bedrijfsnummer 12345 and asserts success. Tests 12
    ''' to 14 call it first, so their later requests address a vehicle that was just taken into
    ''' stock. Test 13 also reads referentieidhen from the returned answer.
    ''' </summary>
    Private Function Voorraad(provider As RDW_Provider, kenteken As String, meldcode As String) As dataORX_opnemenInBedrijfsvoorraad
        Dim data As New dataORX_opnemenInBedrijfsvoorraad
        With data.Aanvraag
            .RDCNummer = Klant : .RDWBedrijfsnummer = "12345" : .Kenteken = kenteken : .Meldcode = meldcode : .Tellerstand = 250000
        End With
        Assert.True(m_rdw.dienstORX_opnemenInBedrijfsvoorraad(data, provider, "garage", "geheim").OK)
        Return data
    End Function

    <Fact>
    Public Sub J028_1_ApkApprovalRejectionAndSampleConfirmation()
        ' The rejection runs first. The loop below then approves the same plate with the same
        ' meldcode, which must still succeed.
        Assert.Equal("VGK23B", Afkeuren(RDW_Provider.RDC, "AFK").Antwoord.Kenteken)
        Dim steekproef As dataEKIAPK_MeldingGoedkeuringAPK = Nothing
        ' Of the two approvals, the one whose answer has SteekproefKIIndicator set is kept, or the
        ' last one if both have it set. If neither sets it, steekproef stays Nothing and the
        ' property access at the confirmation throws NullReferenceException.
        For Each v In {("VGK23B", "7788"), ("61ZXN8", "4321")}
            Dim data As dataEKIAPK_MeldingGoedkeuringAPK = Nothing
            Assert.True(Goedkeuren(RDW_Provider.RDC, v.Item1, v.Item2, 160100, data).OK)
            Assert.True(data.Antwoord.VervaldatumKeuring > Date.Today)
            If data.Antwoord.SteekproefKIIndicator Then steekproef = data
        Next
        Dim bevestig As New dataEKIAPK_BevestigenSteekproef
        ' The confirmation is keyed by plate plus the transaction code from the approval answer.
        ' The request property is spelled TransactieCodeErkenning, while the answer property is
        ' TransactiecodeErkenning.
        bevestig.Aanvraag.Kenteken = steekproef.Antwoord.Kenteken : bevestig.Aanvraag.TransactieCodeErkenning = steekproef.Antwoord.TransactiecodeErkenning
        Assert.True(m_rdw.dienstEKIAPK_BevestigenSteekproef(bevestig, RDW_Provider.RDC, "garage", "geheim").OK)
        Assert.True(bevestig.Antwoord.SteekproefBevestigd)
        ' Sending the identical confirmation a second time must give OK False, so a sample can be
        ' confirmed only once.
        Assert.False(m_rdw.dienstEKIAPK_BevestigenSteekproef(bevestig, RDW_Provider.RDC, "garage", "geheim").OK)
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE"), InlineData("A2SP")>
    Public Sub J028_2_EarlierApprovalAndRejectionAndReport(provider As String)
        Dim goed As dataEKIAPK_MeldingGoedkeuringAPK = Nothing
        ' Each provider approves 61ZXN8 and rejects VGK23B. The three lookups that follow must
        ' then return exactly those reports.
        Assert.True(Goedkeuren(P(provider), "61ZXN8", "4321", 91000, goed).OK)
        Afkeuren(P(provider), "REP")
        Dim og As New dataEKIAPK_OpvragenGoedkeuringAPK
        ' The lookup needs plate, meldcode and chassis number. The returned transaction code must
        ' equal the one from the approval two lines above.
        og.Aanvraag.Kenteken = "61ZXN8" : og.Aanvraag.Meldcode = "4321" : og.Aanvraag.Chassisnummer = "WVWZZZAUZJW214321"
        Assert.True(m_rdw.dienstEKIAPK_opvragenMeldingGoedkeuringAPK(og, P(provider), "garage", "geheim").OK)
        Assert.Equal(goed.Antwoord.TransactiecodeErkenning, og.Antwoord.TransactiecodeErkenning)
        Dim oa As New dataEKIAPK_OpvragenAfkeuringAPK
        oa.Aanvraag.Kenteken = "VGK23B" : oa.Aanvraag.Meldcode = "7788" : oa.Aanvraag.Chassisnummer = "WF0YXXTTGYKR57788"
        Assert.True(m_rdw.dienstEKIAPK_opvragenMeldingAfkeuringAPK(oa, P(provider), "garage", "geheim").OK)
        ' Single() throws unless the answer holds exactly one defect, so this asserts both the
        ' count and the code sent by Afkeuren.
        Assert.Equal("205", oa.Antwoord.VoertuigGebreken.Single().GebrekIdentificatie)
        Dim rapport As New dataEKIAPK_opvragenAPKrapport
        rapport.Aanvraag.Kenteken = "61ZXN8" : rapport.Aanvraag.TransactiecodeErkenning = goed.Antwoord.TransactiecodeErkenning
        Assert.True(m_rdw.dienstEKIAPK_opvragenAPKrapport(rapport, P(provider), "garage", "geheim").OK)
        ' The first four bytes read as ASCII must be the PDF signature. GetString with a count of
        ' 4 throws if fewer bytes came back.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(rapport.Antwoord.APKrapport, 0, 4))
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE"), InlineData("A2SP")>
    Public Sub J028_3_TechnicalData(provider As String)
        Dim data As New dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie
        data.Aanvraag.Kenteken = "VGK23B" : data.Aanvraag.Meldcode = "7788"
        ' The same request object is sent twice. The second call, made on an object whose Antwoord
        ' is already filled, must give the same chassis number, make, kind and axles.
        For Each keer In {1, 2}
            Assert.True(m_rdw.dienstEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie(data, P(provider), "garage", "geheim").OK)
            Assert.Equal({"WF0YXXTTGYKR57788", "FORD", "B"}, {data.Antwoord.Chassisnummer, data.Antwoord.Merk, data.Antwoord.VoertuigSoort})
            ' The order matters: the first axle must report 1500 and the second 1650.
            Assert.Equal({"1500", "1650"}, data.Antwoord.AsGegevens.Select(Function(a) a.MaximumLastAs))
        Next
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE"), InlineData("A2SP")>
    Public Sub J028_4_DefectList(provider As String)
        Dim data As New dataEKIAPK_OpvragenTechnischeControlepunten
        Assert.True(m_rdw.dienstEKIAPK_OpvragenTechnischeControlepunten(data, P(provider), "garage", "geheim").OK)
        ' Nodes without GebrekInfo give Nothing through ?. and never match. Single requires
        ' exactly one node with code 410 and reports it under parent node 02.01 with action AFK.
        Dim gebrek = data.Antwoord.APKGebreken.Single(Function(n) n.GebrekInfo?.Code = "410")
        Assert.Equal({"AFK", "02.01", "Band profiel onvoldoende"}, {gebrek.GebrekInfo.ActieBijAfkeur, gebrek.ParentNodeId, gebrek.Omschrijving})
        ' For VWE the test ends here, so the DatumLaatstBijgewerkt filter is checked only for RDC
        ' and A2SP.
        If provider = "VWE" Then Return
        ' With a last-updated date set on the same request object, the second answer must leave
        ' out defect 410.
        data.Aanvraag.DatumLaatstBijgewerkt = New Date(2025, 1, 1)
        Assert.True(m_rdw.dienstEKIAPK_OpvragenTechnischeControlepunten(data, P(provider), "garage", "geheim").OK)
        Assert.DoesNotContain(data.Antwoord.APKGebreken, Function(n) n.GebrekInfo?.Code = "410")
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE"), InlineData("A2SP")>
    Public Sub J028_5_InspectorByPassAndPin(provider As String)
        Dim data As New dataEKIAPK_opvragenKeurmeester
        data.Aanvraag.PasnummerKeurmeester = "654321" : data.Aanvraag.PincodeKeurmeester = "4321"
        Assert.True(m_rdw.dienstEKIAPK_opvragenKeurmeester(data, P(provider), "garage", "geheim").OK)
        Assert.Contains("Jansen", data.Antwoord.GeslachtsnaamKeurmeester)
        ' The two authorisations must come back in this order, compared as their enum names.
        Assert.Equal({"AL", "AZ"}, data.Antwoord.BevoegdhedenKeurmeester.Select(Function(b) b.SoortBevoegdheidKeurmeester.ToString()))
        Dim fout As New dataEKIAPK_opvragenKeurmeester
        fout.Aanvraag.PasnummerKeurmeester = "654321" : fout.Aanvraag.PincodeKeurmeester = "0000"
        ' The same pass number with a wrong PIN must give OK False rather than an exception.
        Assert.False(m_rdw.dienstEKIAPK_opvragenKeurmeester(fout, P(provider), "garage", "geheim").OK)
    End Sub

    <Fact>
    Public Sub J028_6_InspectorAddressAndPinChange()
        Dim adres As New dataEKIAPK_wijzigenAdresKeurmeester
        With adres.Aanvraag
            .PasnummerKeurmeester = "654321" : .PincodeKeurmeester = "4321"
            .AdresKeurmeester.Straat = "Nieuwe Gracht" : .AdresKeurmeester.Huisnummer = "21" : .AdresKeurmeester.Postcode = "3512LC" : .AdresKeurmeester.Woonplaats = "Utrecht"
        End With
        ' The address change runs through VWE, and the answer must echo the new street.
        Assert.True(m_rdw.dienstEKIAPK_wijzigenAdresKeurmeester(adres, RDW_Provider.VWE, "garage", "geheim").OK)
        Assert.Equal("Nieuwe Gracht", adres.Antwoord.AdresKeurmeester.Straat)
        ' The order matters because the fixture keeps state. The PIN first changes from 4321 to
        ' 8765. A second attempt with the old 4321 then fails. Changing 8765 back to 4321 restores
        ' the PIN that test 5 and this test's own address change rely on.
        For Each pins In {("4321", "8765", True), ("4321", "1111", False), ("8765", "4321", True)}
            Dim pin As New dataEKIAPK_wijzigenPincode
            pin.Aanvraag.PasnummerKeurmeester = "654321" : pin.Aanvraag.WachtwoordActueel = pins.Item1 : pin.Aanvraag.WachtwoordNieuw = pins.Item2
            Assert.Equal(pins.Item3, m_rdw.dienstEKIAPK_wijzigenPincode(pin, RDW_Provider.RDC, "garage", "geheim").OK)
        Next
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE"), InlineData("A2SP")>
    Public Sub J028_7_InspectionBody(provider As String)
        Dim data As New dataEKIAPK_opvragenKeuringsinstantie
        data.Aanvraag.KINummer = Ki
        Assert.True(m_rdw.dienstEKIAPK_opvragenKeuringsinstantie(data, P(provider), "garage", "geheim").OK)
        ' Exactly two approvals come back, the first with status True and the second with status
        ' False; the second is of kind AZ.
        Assert.Equal({True, False}, data.Antwoord.Erkenningen.Select(Function(e) e.StatusCusumstandOK))
        Assert.Equal(RDW_SoortErkenningKeuringsinstantie.AZ, data.Antwoord.Erkenningen(1).SoortErkenningKeuringsinstantie)
    End Sub

    <Fact>
    Public Sub J028_8_NapReadingPlausibleAndTrendBreak()
        ' Each tuple holds the plate, the reading, the expected RDC ReturnCode, the provider and
        ' the expected OK. KLM022 is first recorded at 200000 with F00. The later 200500 on the
        ' same plate fails with I04, so the rows must run in this order. The VWE row has an empty
        ' code because only Trendbreuk is checked for it.
        For Each stand In {("KLM022", 200000, "F00", RDW_Provider.RDC, True), ("KLM023", 1000, "I02", RDW_Provider.RDC, True), ("KLM022", 200500, "I04", RDW_Provider.RDC, False), ("KLM024", 1000, "", RDW_Provider.VWE, True)}
            Dim data As New dataNAP_opvoerenKilometerstand
            data.Aanvraag.Kenteken = stand.Item1 : data.Aanvraag.Kilometerstand = stand.Item2.ToString()
            Assert.Equal(stand.Item5, m_rdw.dienstNAP_opvoerenKilometerstand(data, stand.Item4, "garage", "geheim").OK)
            ' RDC answers are judged by ReturnCode, while for VWE Trendbreuk must be True.
            If stand.Item4 = RDW_Provider.RDC Then Assert.Equal(stand.Item3, data.Antwoord.ReturnCode) Else Assert.True(data.Antwoord.Trendbreuk)
        Next
    End Sub

    <Fact>
    Public Sub J028_9_NapJudgement()
        ' The same plate with 120000 must be judged NAPlogisch and with 50000 NAPonlogisch.
        For Each stand In {(120000, RDW_NAPStatus.NAPlogisch), (50000, RDW_NAPStatus.NAPonlogisch)}
            Dim data As New dataNAP_opvragenNAPBepaling
            data.Aanvraag.Kenteken = "HX404T" : data.Aanvraag.Kilometerstand = stand.Item1.ToString()
            Assert.True(m_rdw.dienstNAP_opvragenNAPBepaling(data, RDW_Provider.RDC, "garage", "geheim").OK)
            Assert.Equal(stand.Item2, data.Antwoord.NAPStatus)
        Next
    End Sub

    ''' <summary>
    ''' Each provider uses its own plate, so the readings recorded by one provider's run in the
    ''' shared fixture do not affect another's.
    ''' </summary>
    <Theory, InlineData("RDC", "KLM020"), InlineData("VWE", "KLM021"), InlineData("A2SP", "KLM019")>
    Public Sub J028_10_OkrReadingsPlausibleAndLower(provider As String, kenteken As String)
        ' 300000 is recorded first and the lower 1000 second. Both must be accepted, but only the
        ' answer for 1000 may hold a field containing "niet logisch".
        For Each stand In {300000, 1000}
            Dim data As New dataOKR_opvoerenTellerstandOnderhoud
            data.Aanvraag.Kenteken = kenteken : data.Aanvraag.Tellerstand = stand : data.Aanvraag.RDWBedrijfsnummer = "12345" : data.Aanvraag.DatumTijdRegistratie = Date.Now
            Assert.True(m_rdw.dienstOKR_opvoerenTellerstandOnderhoud(data, P(provider), "garage", "geheim").OK)
            Assert.Equal(stand, data.Antwoord.Tellerstand)
            Assert.Equal(stand = 1000, data.Antwoord.AlleVelden.Any(Function(v) v.Value.Contains("niet logisch")))
        Next
    End Sub

    ''' <summary>
    ''' i gives each provider three plates of its own. For example, i=1 yields KLM004 with 5004 for
    ''' scrapping, KLM005 with 5005 for the export plate and KLM006 with 5006 for the declaration,
    ''' while i=0 covers KLM001 to KLM003. The :000 format pads to three digits.
    ''' </summary>
    <Theory, InlineData("RDC", 0), InlineData("VWE", 1), InlineData("A2SP", 2)>
    Public Sub J028_11_ScrapExportPlateAndDeclaration(provider As String, i As Integer)
        Dim sloop As New dataORX_aanvragenAutodemontage
        sloop.Aanvraag.Kenteken = $"KLM{1 + 3 * i:000}" : sloop.Aanvraag.Meldcode = $"{5001 + 3 * i}" : sloop.Aanvraag.RDWBedrijfsnummer = "12345" : sloop.Aanvraag.AantalIngeleverdeKentekenplaten = 2
        Assert.True(m_rdw.dienstORX_aanvragenAutodemontage(sloop, P(provider), "garage", "geheim").OK)
        ' A second scrap request for the same vehicle must fail.
        Assert.False(m_rdw.dienstORX_aanvragenAutodemontage(sloop, P(provider), "garage", "geheim").OK)
        Dim exporteur As New RDW_Exporteur With {.AchternaamExporteur = "Janssens", .SoortLegitimatie = RDW_SoortLegitimatie.P, .NummerLegitimatie = "EH1", .LandVanHerkomstLegitimatie = "BEL",
            .AdresExporteur = New RDW_Adres With {.Straat = "Meir", .Huisnummer = "10", .Postcode = "2000", .Woonplaats = "Antwerpen"}}
        Dim ek As New dataORX_aanvragenExportKenteken
        ek.Aanvraag.Kenteken = $"KLM{2 + 3 * i:000}" : ek.Aanvraag.Meldcode = $"{5002 + 3 * i}" : ek.Aanvraag.Exporteur = exporteur
        Assert.True(m_rdw.dienstORX_aanvragenExportKenteken(ek, P(provider), "garage", "geheim").OK)
        ' The export plate must expire exactly 14 days after today.
        Assert.Equal(Date.Today.AddDays(14), ek.Antwoord.VervaldatumExportKenteken)
        Dim ev As New dataORX_aanvragenExportVerklaring
        ev.Aanvraag.Kenteken = $"KLM{3 + 3 * i:000}" : ev.Aanvraag.Meldcode = $"{5003 + 3 * i}" : ev.Aanvraag.Exporteur = exporteur
        Assert.True(m_rdw.dienstORX_aanvragenExportVerklaring(ev, P(provider), "garage", "geheim").OK)
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(ev.Antwoord.ExportKentekenBewijsPdf, 0, 4))
    End Sub

    <Theory, InlineData("RDC", 0), InlineData("VWE", 1), InlineData("A2SP", 2)>
    Public Sub J028_12_CompanyStockCertificateAndStatus(provider As String, i As Integer)
        ' KLM010 to KLM012 for i=0 to 2. These do not overlap with test 11 (001–009), test 13
        ' (013–015) or test 14 (016–018).
        Dim kenteken = $"KLM{10 + i:000}"
        Voorraad(P(provider), kenteken, $"{5010 + i}")
        Dim bewijs As New dataORX_opvragenBedrijfsvoorraadbewijs
        bewijs.Aanvraag.Kenteken = kenteken : bewijs.Aanvraag.RDWBedrijfsnummer = "12345"
        ' The stock certificate is expected for RDC and VWE, but not for A2SP.
        Assert.Equal(provider <> "A2SP", m_rdw.dienstORX_opvragenBedrijfsvoorraadbewijs(bewijs, P(provider), "garage", "geheim").OK)
        Dim status As New dataORX_opvragenVoorraadstatus
        status.Aanvraag.Kenteken = kenteken : status.Aanvraag.RDWBedrijfsnummer = "12345"
        Assert.True(m_rdw.dienstORX_opvragenVoorraadstatus(status, P(provider), "garage", "geheim").OK)
        Assert.Equal("Voertuig staat in uw bedrijfsvoorraad", status.Antwoord.Melding)
        Dim wok As New dataORX_opnemenInBedrijfsvoorraad
        wok.Aanvraag.Kenteken = "HX404T" : wok.Aanvraag.Meldcode = "1122" : wok.Aanvraag.RDWBedrijfsnummer = "12345"
        ' Taking HX404T with meldcode 1122 into stock must fail for every provider.
        Assert.False(m_rdw.dienstORX_opnemenInBedrijfsvoorraad(wok, P(provider), "garage", "geheim").OK)
        If provider <> "RDC" Then Return
        Dim eigen As New dataORX_opnemenInBedrijfsvoorraad
        With eigen.Aanvraag
            ' The same plate is taken in again under bedrijfsnummer 67890 as Eigen_Voertuig with
            ' Geen_Teller and no reading. This path is run only against RDC.
            .RDWBedrijfsnummer = "67890" : .KentekenType = RDW_KentekenType.Eigen_Voertuig : .Kenteken = kenteken : .Meldcode = $"{5010 + i}" : .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
        End With
        Assert.True(m_rdw.dienstORX_opnemenInBedrijfsvoorraad(eigen, RDW_Provider.RDC, "garage", "geheim").OK)
        Assert.Equal(kenteken, eigen.Antwoord.Kenteken)
    End Sub

    <Theory, InlineData("RDC", 0), InlineData("VWE", 1), InlineData("A2SP", 2)>
    Public Sub J028_13_IndemnityCertificateAndWokStatus(provider As String, i As Integer)
        ' VB is case-insensitive, so the local voorraad and the method Voorraad share a name. The
        ' Me. qualifier makes the initializer call the method.
        Dim voorraad = Me.Voorraad(P(provider), $"KLM{13 + i:000}", $"{5013 + i}")
        Dim vwb As New dataORX_opvragenVrijwaringsbewijs
        ' referentieidhen from the stock answer ties this certificate request to that stock entry.
        vwb.Aanvraag.Kenteken = $"KLM{13 + i:000}" : vwb.Aanvraag.RDWBedrijfsnummer = "12345" : vwb.Aanvraag.Referentieidhen = voorraad.Antwoord.referentieidhen
        Assert.True(m_rdw.dienstORX_opvragenVrijwaringsbewijs(vwb, P(provider), "garage", "geheim").OK)
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(vwb.Antwoord.VrijwaringsbewijsPdf, 0, 4))
        Dim wok As New dataORX_opvragenWokstatus
        wok.Aanvraag.Kenteken = "HX404T"
        ' The WOK status is always queried through RDC, whatever provider the Theory row names.
        Assert.True(m_rdw.dienstORX_opvragenWokstatus(wok, RDW_Provider.RDC, "garage", "geheim").OK)
        Assert.Equal(RDW_Wokstatus.J, wok.Antwoord.Wokstatus)
    End Sub

    <Theory, InlineData("RDC", 0), InlineData("VWE", 1), InlineData("A2SP", 2)>
    Public Sub J028_14_SaleRecordedAndWithdrawn(provider As String, i As Integer)
        Dim kenteken = $"KLM{16 + i:000}", meldcode = $"{5016 + i}"
        Voorraad(P(provider), kenteken, meldcode)
        Dim verkoop As New dataORX_invoerenVerkoop
        verkoop.Aanvraag.Kenteken = kenteken : verkoop.Aanvraag.Meldcode = meldcode : verkoop.Aanvraag.BedrijfsnummerVerkoper = 12345 : verkoop.Aanvraag.BedrijfsnummerAankoper = 67890 : verkoop.Aanvraag.Tellerstand = 250100
        Assert.True(m_rdw.dienstORX_invoerenVerkoop(verkoop, P(provider), "garage", "geheim").OK)
        ' The tellerrapport is not checked for VWE. For the others, its bytes read as ASCII must
        ' contain the reading 250100 that was sent.
        If provider <> "VWE" Then Assert.Contains("250100", Text.Encoding.ASCII.GetString(verkoop.Antwoord.TellerrapportPdf))
        ' Recording the identical sale a second time must fail.
        Assert.False(m_rdw.dienstORX_invoerenVerkoop(verkoop, P(provider), "garage", "geheim").OK)
        Dim intrekken As New dataORX_intrekkenVerkoop
        intrekken.Aanvraag.Kenteken = kenteken : intrekken.Aanvraag.Meldcode = meldcode : intrekken.Aanvraag.BedrijfsnummerVerkoper = 12345
        Assert.True(m_rdw.dienstORX_intrekkenVerkoop(intrekken, P(provider), "garage", "geheim").OK)
        ' The result is kept so that A2SP can also be checked for DienstOpvraag as the error code
        ' of the second withdrawal.
        Dim nogmaals = m_rdw.dienstORX_intrekkenVerkoop(intrekken, P(provider), "garage", "geheim")
        Assert.False(nogmaals.OK)
        If provider = "A2SP" Then Assert.Equal(Diensten.Result.ErrorCodes.DienstOpvraag, nogmaals.Code)
    End Sub

    <Theory, InlineData("RDC"), InlineData("VWE")>
    Public Sub J028_15_RestBpmFromRegisterData(provider As String)
        ' Each tuple holds a trade-in date and the expected remaining BPM. The two earlier dates
        ' give 1500 and then 1260 for the later of them. Test 20 expects the same 1500 for the
        ' same date through DienstenDirect.
        For Each v In {(New Date(2026, 12, 1), 60.0), (New Date(2019, 6, 1), 1500.0), (New Date(2019, 8, 1), 1260.0)}
            Dim data As New dataBPM
            data.Aanvraag.Kenteken = "VGK23B" : data.Aanvraag.Meldcode = "7788" : data.Aanvraag.Inruildatum = v.Item1
            Assert.True(m_rdw.dienstBPM(data, P(provider), "garage", "geheim").OK)
            Assert.Equal(v.Item2, data.Antwoord.OpenstaandBPMBedrag)
        Next
    End Sub

    <Theory, InlineData("RDC"), InlineData("A2SP")>
    Public Sub J028_16_DrivingLicenceNumberAndBirthDate(provider As String)
        ' The call succeeds in all three cases, and validity comes only from RijbewijsGeldig. The
        ' right birth date gives True, the same number one day off gives False, and another number
        ' gives False.
        For Each rb In {("5012345678", New Date(1980, 5, 17), True), ("5012345678", New Date(1980, 5, 18), False), ("4098765432", New Date(1975, 11, 2), False)}
            Dim data As New dataDVS
            data.Aanvraag.Rijbewijsnummer = rb.Item1 : data.Aanvraag.Geboortedatum = rb.Item2
            Assert.True(m_rdw.dienstDVS(data, P(provider), "garage", "geheim").OK)
            Assert.Equal(rb.Item3, data.Antwoord.RijbewijsGeldig)
        Next
    End Sub

    <Fact>
    Public Sub J028_17_RobServiceRequestsListGetAndDraft()
        ' The ROB calls authenticate with the bearer token and customer number set in the
        ' constructor.
        Dim lijst = m_rdw.dienstROB_EF_GetServiceRequests_V2()
        Assert.Contains(lijst.Data.serviceRequests, Function(v) v.licensePlate = "61ZXN8" AndAlso v.workOrderNumber = "WO-2024-0815")
        Assert.Equal("Remblokken voor", m_rdw.dienstROB_EF_GetServiceRequest_V2("7002").Data.data.components.Single().rob.description)
        ' The plate is passed as "hx-404-t", and the check below expects it back as "HX404T".
        Dim nieuw = m_rdw.dienstROB_EF_AddDraftServiceRequest_V2("WO-1", "hx-404-t", "1122", 99500, Date.Today, 2)
        ' The id from the draft answer is used to fetch the draft again.
        Dim terug = m_rdw.dienstROB_EF_GetServiceRequest_V2(nieuw.Data.data.id).Data.data
        ' The component value comes back as the string "99500".
        Assert.Equal({"draft", "HX404T", "WO-1", "99500"}, {terug.status, terug.licensePlate, terug.appointment.workOrderNumber, terug.components.Single().value})
        ' An unknown id yields an error response with exactly one error, coded NOT_FOUND.
        Assert.Equal("NOT_FOUND", m_rdw.dienstROB_EF_GetServiceRequest_V2("onbekend").ROB_ErrorResponse.errors.Single().code)
    End Sub

    <Fact>
    Public Sub J028_18_RobInvoiceWithinApprovedAmount()
        ' Single throws unless exactly one listed request has number 7001.
        Dim verzoek = m_rdw.dienstROB_EF_GetServiceRequests_V2().Data.serviceRequests.Single(Function(v) v.serviceRequestNumber = 7001)
        ' Invoices are sent in order: 210 must be accepted, 100 rejected, 89.5 accepted and 1
        ' rejected. The including-VAT total is the amount times 1.21, for example 210 gives
        ' 254.10. Each invoice number is "F" plus the amount text, so the numbers differ.
        For Each bedrag In {(210D, True), (100D, False), (89.5D, True), (1D, False)}
            Dim factuur As New ROB_ServiceCreateInvoiceData With {.RequestId = verzoek.id, .Factuurnummer = "F" & bedrag.Item1, .Factuurdatum = Date.Today, .LeveranciersROBNummer = "12345",
                .TotaalBedragFactuurExBTW = bedrag.Item1, .TotaalBedragFactuurInBTW = bedrag.Item1 * 1.21D}
            Assert.Equal(bedrag.Item2, m_rdw.dienstROB_EF_CreateInvoiceServiceRequest_V2(factuur).IsOK)
        Next
        ' After the accepted invoices, request 7001 reports status invoiced.
        Assert.Equal("invoiced", m_rdw.dienstROB_EF_GetServiceRequest_V2("7001").Data.data.status)
    End Sub

    <Fact>
    Public Sub J028_19_DefectCatalogueSavedLoadedSearched()
        Dim data As New dataEKIAPK_OpvragenTechnischeControlepunten
        Assert.True(m_rdw.dienstEKIAPK_OpvragenTechnischeControlepunten(data, RDW_Provider.A2SP, "garage", "geheim").OK)
        Dim service As New ApkGebrekService(m_cs)
        ' The A2SP catalogue is stored in the database and then reloaded as a tree.
        service.BewaarGebreken(data.Antwoord.APKGebreken)
        Dim boom = service.GetGebrekTreeFromDb()
        ' Five nodes carry GebrekInfo; the rest of the tree is category nodes.
        Assert.Equal(5, boom.Where(Function(n) n.GebrekInfo IsNot Nothing).Count())
        ' The search for "rem" on Personenauto valid today returns defects 205, 206 and AC1.
        ' Category nodes are filtered out and the codes are sorted, so the order is fixed.
        Assert.Equal({"205", "206", "AC1"}, service.SearchGebrekTree(boom, ApkGebrekVoertuigsoort.Personenauto, True, Date.Today, "rem").Where(Function(n) n.GebrekInfo IsNot Nothing).Select(Function(n) n.GebrekInfo.Code).OrderBy(Function(c) c))
        ' A defect's vehicle kinds are stored together as the single string "PBA".
        Assert.Equal("PBA", service.GetGebrekInfo("206").Voertuigsoorten)
        ' A defect without category keys hangs at the top of the tree, for both list types.
        Dim los = ApkGebrekFunctionsA2SP.GetApkGebreken({New A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek With {.code = "900", .sorteersleutel = "900", .omschrijving = "Los", .artikelnummer = "9.0", .voertuigsoorten = {}}})
        los.AddRange(ApkGebrekFunctionsRDC.GetApkGebreken({New RDC.EKIAPK.TechnischeControlepunten With {.Controlepunt = {New RDC.EKIAPK.Controlepunt With {
            .GebrekIdentificatie = "901", .SorteersleutelGebrek = "901", .GebrekOmschrijving = "Los", .Artikelnummer = "9.1", .GebrekActies = {}, .VoertuigSoorten = {}}}}}))
        service.BewaarGebreken(los)
        Assert.Equal({"", ""}, {service.GetGebrekInfo("900").ParentCodeRdw, service.GetGebrekInfo("901").ParentCodeRdw})
    End Sub

    <Fact>
    Public Sub J028_20_SettingsDirectServicesAndCallLog()
        ' Inserts a settings row whose keuringsinstantie number is lower case. DatumBijgewerkt is
        ' yesterday and DatumWijzWachtw is today.
        Call New ExtDbContext(m_cs).ExecuteNonQuery("INSERT INTO RdcVast (Rdc_ProviderAllowed, Rdc_ProviderPreference, Rdc_Deelnemersnr, Rdc_Gateway_Username, Rdc_Gateway_Password, Rdc_BedrijfsnrOrb, " &
            "Rdc_KeuringsInstantienr, Rdc_DatumBijgewerkt, Rdc_DatumWijzWachtw) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", 3, 1, Klant, "garage", "geheim", "12345", "k1234", Date.Today.AddDays(-1), Date.Today)
        Dim vast As New cRDWVast(m_cs)
        ' The keuringsinstantie number comes back upper-cased as K1234.
        Assert.Equal({"K1234", "garage", "12345"}, {vast.RDW_KeuringsInstantienr, vast.RDC_Gateway_Username, vast.RDW_BedrijfsnrOrb})
        Assert.True(vast.MoetUpdaten)
        vast.SetUpdated()
        ' A freshly loaded cRDWVast no longer needs updating, which shows that SetUpdated wrote
        ' its change to the database.
        Assert.False(New cRDWVast(m_cs).MoetUpdaten)
        Dim direct As New DienstenDirect(m_cs, IO.Path.GetTempPath())
        Dim bedrag As Decimal
        ' The amount comes back through the ByRef argument and must match test 15's case for the
        ' same date and vehicle.
        Assert.True(direct.GetBPM(New Date(2019, 6, 1), "VGK23B", "7788", bedrag).OK)
        Assert.Equal(1500D, bedrag)
        ' The plate is given with a dash here. The OK flag is read from the call's Result.
        Assert.True(direct.OKR("KLM-024", 400000, RDW_TellerstandEenheid.Kilometer, False, Date.Now).Result.OK)
        Call New DienstenLogger(m_cs).LogDienst("BPM", "url", "<a/>", "<b/>", Date.Now)
        ' After the log call, the first row of RdwLog must carry the service name "BPM".
        Assert.Equal("BPM", New ExtDbContext(m_cs).GetDataTable("SELECT rdw_Dienst FROM RdwLog").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ProviderSwitchAndEndpointFix()
        ' Each tuple holds the provider, the starting proxy URL, the URL expected when Diensten is
        ' built with False, and the URL expected when it is built with True.
        For Each geval In {(RDW_Provider.RDC, "https://acc-services.rdc.nl/bpm/2.0/acc", "https://services.rdc.nl/bpm/2.0", "https://acc-services.rdc.nl/bpm/2.0/acc"),
                           (RDW_Provider.VWE, "https://acceptatie-xmlmode-easy.vwe.nl/wsBPM/wsBPM.asmx", "https://xmlmode.vwe.nl/wsbpm/wsbpm.asmx", "https://acceptatie-xmlmode.vwe.nl/wsbpm/wsbpm.asmx"),
                           (RDW_Provider.A2SP, "https://apiacceptatie.cartalk.nl/7.4/Soap/Apk", "https://rdwapi.cartalk.nl/7.4/Soap/Apk", "https://rdwapiacceptatie.cartalk.nl/7.4/Soap/Apk")}
            For Each test In {False, True}
                Dim proxy As New RDC.BPM.BPM With {.Url = geval.Item2}
                Assert.True(New Diensten(test, "").AddSecurityHeaders(proxy, "garage", "geheim", geval.Item1).OK)
                Assert.Equal(If(test, geval.Item4, geval.Item3), proxy.Url)
                ' AddSecurityHeaders also records the provider in the Shared g_RDWProvider. After
                ' the loop it therefore holds A2SP for the rest of the process.
                Assert.Equal(geval.Item1, Diensten.g_RDWProvider)
            Next
        Next
        ' ROB has no active services (a value of zero), and VWE and A2SP must differ.
        Assert.Equal(CType(0, RDW_Dienst), m_rdw.GetActieveDienstenVoorProvider(RDW_Provider.ROB))
        Assert.NotEqual(m_rdw.GetActieveDienstenVoorProvider(RDW_Provider.VWE), m_rdw.GetActieveDienstenVoorProvider(RDW_Provider.A2SP))
    End Sub

    <Fact>
    Public Sub ErrorCodesPerProvider()
        Dim keurmeester As New dataEKIAPK_opvragenKeurmeester
        keurmeester.Aanvraag.PasnummerKeurmeester = "999999"
        Dim r = m_rdw.dienstEKIAPK_opvragenKeurmeester(keurmeester, RDW_Provider.RDC, "garage", "geheim")
        ' An RDC fault is reported with code SOAP and the fault text as the message.
        Assert.Equal({"SOAP", "Pasnummer keurmeester onbekend"}, {r.Code.ToString(), r.Message})
        ' Empty credentials give a message beginning with "Authenticatie mislukt".
        Assert.StartsWith("Authenticatie mislukt", m_rdw.dienstEKIAPK_opvragenKeurmeester(keurmeester, RDW_Provider.RDC, "", "").Message)
        r = m_rdw.dienstEKIAPK_opvragenKeurmeester(keurmeester, RDW_Provider.VWE, "garage", "")
        ' A VWE login failure is reported as DienstOpvraag, with the message formatted as number,
        ' colon, text.
        Assert.Equal({"DienstOpvraag", "2: Onbekende gebruiker of wachtwoord"}, {r.Code.ToString(), r.Message})
        ' A2SP messages are formatted as code, dash, text.
        Assert.Equal("F.4 - Pasnummer keurmeester onbekend", m_rdw.dienstEKIAPK_opvragenKeurmeester(keurmeester, RDW_Provider.A2SP, "garage", "geheim").Message)
        Dim nap As New dataNAP_opvoerenKilometerstand
        nap.Aanvraag.Kenteken = "ZZ999Z" : nap.Aanvraag.Kilometerstand = "1000"
        Assert.Equal("S02 - Van het opgegeven kenteken zijn geen gegevens bekend", m_rdw.dienstNAP_opvoerenKilometerstand(nap, RDW_Provider.RDC, "garage", "geheim").Message)
        Dim okr As New dataOKR_opvoerenTellerstandOnderhoud
        okr.Aanvraag.Kenteken = "61ZXN8" : okr.Aanvraag.TellerEenheid = RDW_TellerstandEenheid.Geen_Teller
        r = m_rdw.dienstOKR_opvoerenTellerstandOnderhoud(okr, RDW_Provider.VWE, "garage", "geheim")
        ' VWE rejects Geen_Teller for OKR with DienstOpvraag.
        Assert.Equal({"DienstOpvraag", "'Geen Teller' is niet meer toegestaan bij OKR."}, {r.Code.ToString(), r.Message})
        Dim bpm As New dataBPM
        bpm.Aanvraag.Kenteken = "VGK23B"
        Dim proxyUrl = CType(GetType(Diensten).Assembly.GetType("Prinevia.RDW.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        Dim oud = CStr(proxyUrl("Prinevia_RDW_RDC_BPM_BPM"))
        ' The RDC BPM setting is pointed at an address where the call cannot succeed. The Finally
        ' block restores it, because the setting is shared by every later test in the process.
        proxyUrl("Prinevia_RDW_RDC_BPM_BPM") = "http://127.0.0.1:9/bpm"
        Try
            r = m_rdw.dienstBPM(bpm, RDW_Provider.RDC, "garage", "geheim")
        Finally
            proxyUrl("Prinevia_RDW_RDC_BPM_BPM") = oud
        End Try
        ' The failed connection is reported through Result as DienstOpvraag instead of escaping as
        ' an exception.
        Assert.Equal(Diensten.Result.ErrorCodes.DienstOpvraag, r.Code)
    End Sub

End Class
