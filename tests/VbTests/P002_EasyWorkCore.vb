' Tests of part 002 PrineviaEasyWorkCore, jobs J002-2 … J002-10, against the SQL Server and service stand-ins; each test keeps to its own numbers.
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.QuickORM
Imports Xunit

''' <summary>
''' Every helper call opens its own ExtDbContext rather than sharing one across a test, and the
''' database comes from the class fixture.
''' </summary>
Public Class P002_EasyWorkCore
    Implements IClassFixture(Of SqlServerFixture), IClassFixture(Of ServicesFixture)

    ''' <summary>
    ''' m_cs reaches the EasyWork database; m_url is the tyre web service endpoint built from the
    ''' services fixture.
    ''' </summary>
    Private ReadOnly m_cs, m_url As String

    Public Sub New(sql As SqlServerFixture, services As ServicesFixture)
        m_cs = sql.ConnectionString
        m_url = services.Url & "/BandenInterface.asmx"
        ' Refuses to run when the SQL fixture's setup log reports a failure; matching "rror"
        ' catches both "Error" and "error".
        Assert.DoesNotContain("rror", sql.Log)
    End Sub

    ''' <summary>Values as text: numbers invariant without trailing zeros.</summary>
    Private Shared Function S(ParamArray v As Object()) As String
        ' Decimal and Double values go through CDec with "0.##" in the invariant culture, so 85.00
        ' gives "85" and 48.60 gives "48.6", rounded at two decimals; other values use
        ' Convert.ToString, so DBNull becomes an empty string and shows up as two adjacent spaces
        ' in the joined text.
        Return String.Join(" ", v.Select(Function(x) If(TypeOf x Is Decimal OrElse TypeOf x Is Double, CDec(x).ToString("0.##", Globalization.CultureInfo.InvariantCulture), Convert.ToString(x))))
    End Function

    Private Shared Function J(rows As IEnumerable(Of DataRow), col As String) As String
        ' Joins one column across the rows in their given order, e.g. rows holding "A", "" and "B"
        ' give "A  B".
        Return S(rows.Select(Function(r) r(col)).ToArray())
    End Function

    Private Sub Exec(sql As String, ParamArray args As Object())
        ' Parameters are named @p0, @p1 and so on, in the order of the arguments.
        Call New ExtDbContext(m_cs).ExecuteNonQuery(sql, args)
    End Sub

    Private Function Rows(sql As String, ParamArray args As Object()) As DataRow()
        ' Materialises the rows into an array so callers can index them, e.g. Rows(...)(0)(0) for
        ' a single value.
        Return New ExtDbContext(m_cs).GetDataTable(sql, args).Rows.Cast(Of DataRow).ToArray()
    End Function

    ''' <summary>An article (group 12, gross 100) with average purchase price 40 in branch 1 and purchase price 50 less 10 % at its main supplier 300.</summary>
    Private Function Artikel(artikelnr As String) As Integer
        ' The gross selling price is 100 in group 12, with main supplier 300; a new GUID on each
        ' call keeps art_GUID distinct.
        Exec("INSERT INTO ArtikelStam (art_Artikelnr, art_Artikelgroep, art_HoofdLevnr, art_Verkoopprijs, art_GUID) VALUES (@p0, 12, 300, 100, @p1)", artikelnr, Guid.NewGuid())
        ' Reads back the internal number the database assigned, taking the first row with this
        ' article number, so each test must use its own article number.
        Dim intern As Integer = Rows("SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = @p0", artikelnr)(0)(0)
        Exec("INSERT INTO ArtikelVrrdGeg (avr_InternArtikelnr, avr_Filiaalnr, avr_GemiddeldeInkoopPrijs) VALUES (@p0, 1, 40)", intern)
        ' 50 less 10 % gives a net purchase price of 45, quoted in USD, which Financieel rates at
        ' 0.9.
        Exec("INSERT INTO ArtikelInkoop (arti_InternArtikelnr, arti_Levnr, arti_InkoopPrijs, arti_InkoopHandelsKorting, arti_Valuta) VALUES (@p0, 300, 50, 10, 'USD')", intern)
        Return intern
    End Function

    Private Sub Financieel(basisprijs As Integer)
        ' Replaces the single settings row, with the markup fixed at 20 %;
        ' KortingInterneOrderOpGemiddeldeOfLaatsteInkoopprijs shows that base 1 works from the
        ' average purchase price and base 2 from the supplier price.
        Exec("DELETE FROM ATPFin; INSERT INTO ATPFin (fin_Key, fin_IntBasisprijs, fin_IntOpslagPerc) VALUES (1, @p0, 20)", basisprijs)
        ' The rate 0.9 matters only where a price is taken from the USD purchase line.
        Exec("DELETE FROM Valuta; INSERT INTO Valuta (val_Isocode, val_Koers) VALUES ('USD', 0.9)")
    End Sub

    Private Function Korting(klant As Integer, soort As Integer, art As Integer, popcode As String, aantal As Integer, Optional order As EwSoortOrder = EwSoortOrder.WebShop) As EwKorting
        ' Passes group 12 and gross price 100 to match Artikel; the three trailing 1s are the same
        ' in every call.
        Return EwKorting.GetKorting(m_cs, soort, klant, art, 12, popcode, 100, aantal, order, 1, 1, 1)
    End Function

    <Fact>
    Public Sub J002_2_KortingKiestLaagstePrijsUitAfspraakStaffelEnActie()
        Financieel(0)
        Dim art = Artikel("K-1")
        ' Agreement for customer 601 on group 12 with population code "BO": IsKorting 1 makes 15 a
        ' percentage off.
        Exec("INSERT INTO KortVerkKond (vkk_Klantnr, vkk_Artikelgroep, vkk_InternArtikelnr, vkk_Popcode, vkk_IsKorting, vkk_PrijsOfKorting) VALUES (601, 12, 0, 'BO', 1, 15)")
        ' Volume price for customer 601 from 10 pieces, valid from yesterday to tomorrow:
        ' IsKorting 0 makes 80 a net price.
        Exec("INSERT INTO KortVerkStaffel (vkks_InternArtikelnr, vkks_Klantnr, vkks_Aantal, vkks_DatumVan, vkks_DatumTot, vkks_IsKorting, vkks_PrijsOfKorting) VALUES (@p0, 601, 10, @p1, @p2, 0, 80)", art, Today.AddDays(-1), Today.AddDays(1))
        ' Action for customer kind 8 over the same window: 25 % off.
        Exec("INSERT INTO KortVerkActie (vkka_InternArtikelnr, vkka_Artikelgroep, vkka_Klantsoort, vkka_DatumVan, vkka_DatumTot, vkka_IsKorting, vkka_PrijsOfKorting) VALUES (@p0, 0, 8, @p1, @p2, 1, 25)", art, Today.AddDays(-1), Today.AddDays(1))
        ' At one piece only the agreement applies, with "BO" matching the start of "BOS": 100 less
        ' 15 % = 85.
        Dim k = Korting(601, 3, art, "BOS", 1)
        Assert.Equal("Afspraak 15 85", S(k.Kortingscode, k.KortingsPercentage, k.BerekendeNettoPrijs))
        ' At ten pieces the volume price 80 is below 85, so it is chosen.
        k = Korting(601, 3, art, "BOS", 10)
        Assert.Equal("Staffel 80", S(k.Kortingscode, k.BerekendeNettoPrijs))
        ' Customer 0 of kind 8 gets neither the agreement nor the volume price, since both belong
        ' to 601, so the action gives 100 less 25 % = 75.
        k = Korting(0, 8, art, "BOS", 10)
        Assert.Equal("Actie 75", S(k.Kortingscode, k.BerekendeNettoPrijs))
        ' Each of the two tables returns only the one row of customer 601.
        Assert.Single(DboKortVerkKond.GetByKlantnr(m_cs, 601).Rows)
        Assert.Single(DboKortVerkStaffel.GetByKlantnr(m_cs, 601).Rows)
    End Sub

    <Fact>
    Public Sub KortingLangstePopcodeEnOpslagOpInkoopEnGeen()
        Financieel(0)
        Dim art = Artikel("K-2")
        ' Codes "B" at 10 % and "BO" at 15 % for customer 602, plus a row whose IsKorting 2 makes
        ' 50 a markup on the purchase price; the next statement assigns that row to kind 6.
        Exec("INSERT INTO KortVerkKond (vkk_Klantnr, vkk_Artikelgroep, vkk_InternArtikelnr, vkk_Popcode, vkk_IsKorting, vkk_PrijsOfKorting) VALUES (602, 12, 0, 'B', 1, 10), (602, 12, 0, 'BO', 1, 15), (0, 12, 0, '', 2, 50)")
        Exec("UPDATE KortVerkKond SET vkk_Klantsoort = 6 WHERE vkk_IsKorting = 2")
        ' "BOS" starts with both "B" and "BO"; the longer "BO" applies, giving 85.
        Assert.Equal(85.0, Korting(602, 3, art, "BOS", 1).BerekendeNettoPrijs)
        ' "BAS" starts only with "B", giving 90.
        Assert.Equal(90.0, Korting(602, 3, art, "BAS", 1).BerekendeNettoPrijs)
        ' Kind 6 takes the markup on the net purchase price: 50 less 10 % = 45, plus 50 % = 67.5,
        ' reported as an agreement with IsKorting False.
        Dim k = Korting(0, 6, art, "", 1)
        Assert.Equal("Afspraak False 67.5", S(k.Kortingscode, k.IsKorting, k.BerekendeNettoPrijs))
        ' Customer 699 of kind 9 matches nothing, so the gross price 100 stands under the code
        ' "Geen".
        k = Korting(699, 9, art, "", 1)
        Assert.Equal("Geen 100", S(k.Kortingscode, k.BerekendeNettoPrijs))
    End Sub

    <Fact>
    Public Sub KortingInterneOrderOpGemiddeldeOfLaatsteInkoopprijs()
        Dim art = Artikel("K-3")
        ' Base 1 works from the average purchase price: 40 plus 20 % = 48.
        Financieel(1)
        Assert.Equal(48.0, Korting(0, 0, art, "", 1, EwSoortOrder.Intern).BerekendeNettoPrijs)
        ' Base 2 works from the supplier price: 50 less 10 % = 45, times the USD rate 0.9 = 40.5,
        ' plus 20 % = 48.6.
        Financieel(2)
        Assert.Equal("48.6", S(Korting(0, 0, art, "", 1, EwSoortOrder.Intern).BerekendeNettoPrijs))
    End Sub

    Private Sub Factuur(factuurnr As Integer)
        ' s is the service line's UniqueID, reused as the surcharge line's LinkID and as the
        ' sub-line's parent, so these links can be checked after copying.
        Dim s = Guid.NewGuid()
        Exec("INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Ordernr, ohh_Klantnr, ohh_Naam, ohh_Kenteken, ohh_Faktuurdatum, ohh_TotaalbedragExclBtw, ohh_Verkopernr, ohh_Verkopernaam, ohh_ISOCode) VALUES (1, @p0, @p2, 601, 'De Vries', '12-ABC-3', @p1, 140, 0, '', 'EUR')", factuurnr, Today, factuurnr - 9000)
        ' Tuple fields are line number, line kind, article number, description, quantity, net
        ' price, UniqueID and LinkID; the line total is quantity × price, e.g. 2 × 20 = 40.
        For Each r In {(1, "A", "REM-1", "Remblokset", 2D, 20D, Guid.NewGuid(), Guid.Empty), (2, "S", "", "Beurt", 1D, 100D, s, Guid.Empty), (3, "T", "", "Toeslag", 0D, 0D, Guid.NewGuid(), s)}
            ' One quantity fills the current, original and to-deliver columns, and every line gets
            ' VAT code 2.
            Exec("INSERT INTO OrderHistDetail (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Ordernr, ohd_Regelnr, ohd_Regelsoort, ohd_Artikelnr, ohd_Omschrijving, ohd_Aantal, ohd_AantalOorspronkelijk, ohd_AantalTeLeveren, ohd_Nettoprijs, ohd_RegelTotaal, ohd_Btwcode, ohd_UniqueID, ohd_LinkID) " &
                 "VALUES (1, @p0, @p10, @p1, @p2, @p3, @p4, @p5, @p5, @p5, @p6, @p7, 2, @p8, @p9)", factuurnr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item5 * r.Item6, r.Item7, r.Item8, factuurnr - 9000)
        Next
        ' Four units of oil at 25, total 100, hang under the service line through
        ' ohds_OrderDetailID = s.
        Exec("INSERT INTO OrderHistDetailSub (ohds_ID, ohds_OrderDetailID, ohds_Filiaalnr, ohds_Ordernr, ohds_Regelnr, ohds_Regelsoort, ohds_Artikelnr, ohds_Omschrijving, ohds_Aantal, ohds_Brutoprijs, ohds_Nettoprijs, ohds_RegelTotaal) VALUES (@p0, @p1, 1, @p2, 1, 'A', 'OLIE', 'Olie', 4, 25, 25, 100)", Guid.NewGuid(), s, factuurnr - 9000)
    End Sub

    Private Function Regels(ordernr As Integer) As DataRow()
        ' Sorted by line number so that tests can index the lines by position.
        Return Rows("SELECT * FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0 ORDER BY od_Regelnr", ordernr)
    End Function

    Private Function Subregels(id As Object) As DataRow()
        ' Sub-lines of one merged or composite line, sorted by their own line number.
        Return Rows("SELECT * FROM OrderDetailSub WHERE ods_OrderDetailID = @p0 ORDER BY ods_Regelnr", id)
    End Function

    <Fact>
    Public Sub J002_3_CrediterenMaaktTegengesteldeWerkorderMetSubregelsEnKoppelingen()
        Factuur(9301)
        Dim id As EwOrderId
        Using s = New SqlSessionFactory(m_cs).OpenSession()
            id = New EwCrediteren(s).MaakWerkorder(1, 9301)
        End Using
        ' The credit order receives a new order number, which comes back in id.
        Dim h = Rows("SELECT * FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = @p0", id.Ordernr)(0)
        ' The credit keeps customer 601 and negates the invoice total of 140.
        Assert.Equal(S(601, -140, CInt(AtlOrderStatus.Order)), S(h("oh_Klantnr"), h("oh_TotaalbedragExclBtw"), h("oh_Status")))
        Dim r = Regels(id.Ordernr)
        ' A text line is placed before the three copied lines.
        Assert.Equal("T A S T", J(r, "od_Regelsoort"))
        Assert.Equal("Creditnota voor factuurnummer: 9301", r(0)("od_Omschrijving"))
        ' The quantity is negated while the price stays positive: -2 × 20 = -40.
        Assert.Equal("-2 20 -40", S(r(1)("od_Aantal"), r(1)("od_Nettoprijs"), r(1)("od_RegelTotaal")))
        ' The copied surcharge line now links to the copied service line's new UniqueID rather
        ' than to the invoice's s.
        Assert.Equal(r(2)("od_UniqueID"), r(3)("od_LinkID"))
        ' The oil sub-line follows its service line into the credit order.
        Assert.Equal("OLIE", Subregels(r(2)("od_UniqueID")).Single()("ods_Artikelnr"))
    End Sub

    <Fact>
    Public Sub CrediterenVanOnbekendeFactuurRoltAllesTerug()
        Using s = New SqlSessionFactory(m_cs).OpenSession()
            ' Invoice 9399 was never written, so crediting it throws.
            Assert.Throws(Of EwCrediterenException)(Function() New EwCrediteren(s).MaakWerkorder(2, 9399))
        End Using
        ' Nothing of the failed attempt remains: no sequence number row and no order lines for
        ' branch 2.
        Assert.Empty(Rows("SELECT * FROM Volgnummers WHERE vn_Filiaalnr = 2"))
        Assert.Empty(Rows("SELECT * FROM OrderDetail WHERE od_Filiaalnr = 2"))
    End Sub

    Private Sub Werkorder(ordernr As Integer, ParamArray artikelen As String())
        For i = 0 To artikelen.Length - 1
            ' Lines are numbered 1, 2, 3 and so on, with the article number as description, net
            ' price and total 10, 20, 30, and an empty LinkID, so no line is linked to another.
            Exec("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_Regelsoort, od_Artikelnr, od_Omschrijving, od_Aantal, od_Nettoprijs, od_RegelTotaal, od_UniqueID, od_LinkID) VALUES (1, @p0, @p1, @p1, 'A', @p2, @p2, 1, @p3, @p3, @p4, @p5)",
                 ordernr, i + 1, artikelen(i), 10 * (i + 1), Guid.NewGuid(), Guid.Empty)
        Next
    End Sub

    Private Function Id(ordernr As Integer, artikelnr As String) As Guid
        ' Looks up by order number and article number only, and takes the first match.
        Return Rows("SELECT od_UniqueID FROM OrderDetail WHERE od_Ordernr = @p0 AND od_Artikelnr = @p1", ordernr, artikelnr)(0)(0)
    End Function

    <Fact>
    Public Sub J002_4_RegelsSamenvoegenEnTerugzetten()
        ' Line totals are A 10, B 20 and C 30.
        Werkorder(4401, "A", "B", "C")
        Dim ctx As New EwContext(m_cs, False, 1)
        ' Merges C and A, in that order, into one new line whose UniqueID is returned.
        Dim samen = New EwOrder(ctx, 4401).VoegRegelsSamen(New List(Of Guid) From {Id(4401, "C"), Id(4401, "A")})
        Dim r = Regels(4401)
        ' B remains, next to the merged line, which has no article number.
        Assert.Equal("B ", J(r, "od_Artikelnr"))
        ' The merged line gets number 4, after the highest existing number 3, with kind S, total
        ' 10 + 30 = 40 and VAT code 2.
        Assert.Equal("4 S 40 2", S(r(1)("od_Regelnr"), r(1)("od_Regelsoort"), r(1)("od_RegelTotaal"), r(1)("od_Btwcode")))
        ' The sub-lines keep the order of the list passed in, C before A.
        Assert.Equal("C A", J(Subregels(samen), "ods_Artikelnr"))
        ' Undoing the merge turns C and A back into lines and removes the merged line.
        Assert.True(New EwOrderDetail(ctx, samen).Terugzetten())
        Assert.Equal("B C A", J(Regels(4401), "od_Artikelnr"))
        ' B keeps 2, and the restored lines are numbered after the merged line's 4, as 5 and 6.
        Assert.Equal("2 5 6", J(Regels(4401), "od_Regelnr"))
        Assert.Empty(Subregels(samen))
    End Sub

    <Fact>
    Public Sub SubregelTerugzettenEnVerwijderenMetSubregels()
        Werkorder(4402, "A", "B", "C")
        Dim ctx As New EwContext(m_cs, False, 1)
        Dim ids = {Id(4402, "A"), Id(4402, "B")}
        Dim samen = New EwOrder(ctx, 4402).VoegRegelsSamen(ids.ToList(), 1)
        ' Restores only B, leaving A under the merged line.
        Assert.True(New EwOrderDetail(ctx, samen).TerugzettenRegel(ids(1)))
        ' The merged line, which has no article number, now sits between C and the restored B.
        Assert.Equal("C  B", J(Regels(4402), "od_Artikelnr"))
        ' An ID that is not a sub-line of this line gives False.
        Assert.False(New EwOrderDetail(ctx, samen).TerugzettenRegel(Guid.NewGuid()))
        ' Deletes the merged line together with its remaining sub-line A, so A is gone rather than
        ' restored.
        Assert.True(New EwOrderDetail(ctx, samen).VerwijderMetSubRegels())
        Assert.Equal("C B", J(Regels(4402), "od_Artikelnr"))
        Assert.Empty(Rows("SELECT * FROM OrderDetailSub WHERE ods_Ordernr = 4402"))
    End Sub

    <Fact>
    Public Sub FactuurregelsToevoegenOpRegelnummerEnSamengesteldArtikelPlaatsen()
        Werkorder(4403, "A", "B")
        Factuur(9302)
        Dim ctx As New EwContext(m_cs, False, 1)
        ' Wraps each detail row of invoice 9302, in line order, in a typed row.
        Dim hist = Rows("SELECT * FROM OrderHistDetail WHERE ohd_Faktuurnr = 9302 ORDER BY ohd_Regelnr").Select(Function(x) New DboOrderHistDetailRow(x)).ToList()
        ' Inserts the three invoice lines at position 2 of order 4403.
        Assert.True(EwWerkorderFuncties.VoegToeAanOrder(ctx, 4403, hist, 2))
        Dim r = Regels(4403)
        ' A stays first, REM-1 and then the service and surcharge lines (both without an article
        ' number) follow, and B moves to the end; the empty values show as extra spaces.
        Assert.Equal("A REM-1   B", J(r, "od_Artikelnr"))
        ' All five lines are numbered again, from 1 to 5.
        Assert.Equal("1 2 3 4 5", J(r, "od_Regelnr"))
        ' The oil sub-line is copied under the inserted service line, which is now the third line.
        Assert.Equal("OLIE", Subregels(r(2)("od_UniqueID")).Single()("ods_Artikelnr"))
        ' Builds a composite article named "Beurt" from that service line and its sub-line.
        Dim sa = EwSamengesteldArtikel.CreateFromOrderRegel(ctx, r(2)("od_UniqueID"), "Beurt")
        ' Placing it in order 4404, which has no lines yet, gives a single service line.
        EwSamengesteldArtikel.PlaatsInOrder(m_cs, 1, 4404, sa.ID.Value)
        Dim p = Regels(4404).Single()
        Assert.Equal("S Beurt 100", S(p("od_Regelsoort"), p("od_Omschrijving"), p("od_RegelTotaal")))
        ' Its sub-line carries the oil's net price of 25.
        Assert.Equal("25", J(Subregels(p("od_UniqueID")), "ods_Nettoprijs"))
        ' An unknown line ID makes the composite article fail with EwException.
        Assert.Throws(Of EwException)(Function() EwSamengesteldArtikel.CreateFromOrderRegel(ctx, Guid.NewGuid(), "x"))
    End Sub

    Private Sub Klant(klantnr As Integer, email As String, telefoon As String, bijgewerkt As Date)
        ' The relation's mobile number equals the phone number stored on the order below;
        ' TmsUpdate records when the customer was last changed.
        Exec("INSERT INTO Relaties (rel_Naam, rel_EmailAdres, rel_Telefoonnr, rel_Mobielnr, TmsUpdate) VALUES ('K', @p0, @p1, '0699999999', @p2)", email, telefoon, bijgewerkt)
        ' Links the customer to the newest relation by taking the highest internal relation
        ' number.
        Exec("INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_GUID) VALUES (@p0, (SELECT MAX(rel_InternRelatienr) FROM Relaties), @p1)", klantnr, Guid.NewGuid())
    End Sub

    <Fact>
    Public Sub J002_5_ContactgegevensControlerenEnOverschrijven()
        ' The customer data were last changed five days ago.
        Klant(651, "k@x.example", "010", Now.AddDays(-5))
        ' The order for this customer holds a different e-mail address and is stamped now.
        Exec("INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_CorrKlantnr, oh_CorrEMail, oh_CorrTelefoonnr, TmsUpdate) VALUES (1, 4501, 651, 651, 'o@x.example', '0699999999', @p0)", Now)
        Dim r = OrderFunctions.ControleerContactgegevens(m_cs, 1, 4501)
        ' A difference is found and the customer record is older than the order; And evaluates
        ' both sides.
        Assert.True(r.Afwijkend And r.KlantgegevensVerouderd)
        ' Copies the customer's e-mail address and phone number onto the order.
        OrderFunctions.OverschrijfContactgegevens(m_cs, 1, 4501)
        Dim h = Rows("SELECT oh_CorrEMail, oh_CorrTelefoonnr FROM OrderHeader WHERE oh_Ordernr = 4501")(0)
        Assert.Equal("k@x.example 010", S(h(0), h(1)))
        Exec("UPDATE OrderHeader SET TmsUpdate = NULL WHERE oh_Ordernr = 4501")
        ' With matching data and no timestamp on the order, no difference is reported.
        Assert.False(OrderFunctions.ControleerContactgegevens(m_cs, 1, 4501).Afwijkend)
        Exec("UPDATE OrderHeader SET oh_CorrTelefoonnr = '020' WHERE oh_Ordernr = 4501")
        ' Once the phone number differs again while the timestamp is still NULL, the check is
        ' expected to throw ArgumentNullException.
        Assert.Throws(Of ArgumentNullException)(Function() OrderFunctions.ControleerContactgegevens(m_cs, 1, 4501))
    End Sub

    Private Function Aanmaken(imp As EwArtikelImport, artikelnr As String, Optional groep As Integer = 12) As Integer
        ' Creates an article for supplier 300 with supplier number "L-" plus the article number
        ' and the description "Filter"; the group defaults to 12, and the description is taken
        ' over directly.
        Return imp.ArtikelAanmaken(groep, "A", 300, artikelnr, "L-" & artikelnr, "Filter", 7, 10D, 20D, 14.95D, 1, 1, 1, 1, 2, 0, 0D, 0, 0D, "", "", ImportActieOmschrijving.Direct_overnemen, -1, 1)
    End Function

    <Fact>
    Public Sub J002_6_ArtikelAanmakenVindenEnBijwerken()
        ' Two branches exist, 1 and 2.
        Exec("INSERT INTO Bdrnaam (bdr_Filiaalnr) VALUES (1), (2)")
        ' Defaults for group 12: VAT code 2, and art_GeenAutUpdVerkoopprijs set.
        Exec("INSERT INTO ArtikelStandaard (arts_Artikelgroep, arts_BTWCode, arts_GeenAutUpdVerkoopprijs) VALUES (12, 2, 1)")
        Dim imp As New EwArtikelImport(New ExtDbContext(m_cs))
        Dim vragen As New List(Of String)
        ' Records every question and answers Yes only to one that mentions "omschrijving", and No
        ' to any other.
        AddHandler imp.ShowMessageBox, Sub(m As String, ByRef antwoord As MsgBoxResult)
                                           vragen.Add(m)
                                           antwoord = If(m.Contains("omschrijving"), MsgBoxResult.Yes, MsgBoxResult.No)
                                       End Sub
        Dim intern = Aanmaken(imp, "F-1")
        Dim a = DboArtikelStamRow.GetArtikel(m_cs, intern)
        ' VAT code 2 comes from the group defaults.
        Assert.Equal("F-1 300 2 True", S(a.art_Artikelnr, a.art_HoofdLevnr, a.art_BTWCode, a.art_Actief))
        ' One stock row per branch, both with an average purchase price of 4.
        Assert.Equal("4 4", J(Rows("SELECT avr_GemiddeldeInkoopPrijs FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr = @p0", intern), "avr_GemiddeldeInkoopPrijs"))
        Dim exact As Boolean, gevonden As List(Of DboArtikelStamRow) = Nothing
        ' Found as an exact match from the article number, the supplier number and supplier 300;
        ' And evaluates both sides.
        Assert.True(imp.ArtikelAanwezig("F-1", "L-F-1", 300, "", exact, gevonden) And exact)
        Assert.Equal(intern, gevonden.Single().art_InternArtikelnr)
        ' Both the description and the prices are set to be asked about.
        imp.ArtikelBijwerken(intern, "B", 300, "F-1", "", "Filter nieuw", 7, 11D, 0D, 15.95D, 1, 1, 1, 1, 0, 0D, 0, 0D, ImportActieOmschrijving.Vragen_voor_overnemen, ImportActiePrijzen.Vragen_voor_overnemen)
        a = DboArtikelStamRow.GetArtikel(m_cs, intern)
        ' The new description is taken because that question was answered Yes, the selling price
        ' stays 14.95, and the code becomes B while the previous A moves to the second-to-last
        ' field.
        Assert.Equal("Filter nieuw 14.95 B A", S(a.art_Omschrijving, a.art_Verkoopprijs, a.art_Kourantheidskode, a.art_Kourantheidskode_Voorlaatste))
        ' Exactly two questions were asked.
        Assert.Equal(2, vragen.Count)
        ' The purchase line now holds 11 and the supplier number "F-1".
        Assert.Equal("11 F-1", S(Rows("SELECT arti_InkoopPrijs, arti_ArtikelnrLev FROM ArtikelInkoop WHERE arti_InternArtikelnr = @p0", intern)(0).ItemArray))
    End Sub

    <Fact>
    Public Sub ArtikelAanwezigVolgorde()
        Dim imp As New EwArtikelImport(New ExtDbContext(m_cs))
        Dim a1 = Aanmaken(imp, "G-1"), a2 = Aanmaken(imp, "G-2")
        ' Gives both articles the same supplier number.
        Exec("UPDATE ArtikelInkoop SET arti_ArtikelnrLev = 'DUBBEL' WHERE arti_InternArtikelnr IN (@p0, @p1)", a1, a2)
        ' Maps supplier 300's group code "X7" to group 12.
        Exec("INSERT INTO RaiArtgroepLev (agl_Leverancier, agl_ArtgroepLev, agl_Artgroep) VALUES (300, 'X7', 12)")
        Dim exact As Boolean, gevonden As List(Of DboArtikelStamRow) = Nothing
        ' The shared supplier number finds both articles, and the match is not exact.
        Assert.True(imp.ArtikelAanwezig("G-1", "DUBBEL", 300, "", exact, gevonden))
        Assert.False(exact)
        Assert.Equal(2, gevonden.Count)
        ' With the supplier group X7 mapped to group 12, the match on article number is exact.
        Assert.True(imp.ArtikelAanwezig("G-2", "", 300, "X7", exact, gevonden) And exact)
        ' For supplier 301, G-2 is still found by article number, but not as an exact match.
        Assert.True(imp.ArtikelAanwezig("G-2", "", 301, "", exact, gevonden))
        Assert.False(exact)
        ' An unknown article number with no supplier number finds nothing.
        Assert.False(imp.ArtikelAanwezig("G-9", "", 300, "", exact, gevonden))
        ' Group 0 makes creation fail, returning -1.
        Assert.Equal(-1, Aanmaken(imp, "G-3", 0))
    End Sub

    <Fact>
    Public Sub ArtikelBijwerkenZonderAntwoordNeemtOmschrijvingNietOver()
        ' No handler is attached to ShowMessageBox here, so the description question gets no
        ' answer.
        Dim imp As New EwArtikelImport(New ExtDbContext(m_cs))
        Dim intern = Aanmaken(imp, "H-1")
        ' Clears the flag that blocks automatic updates of the selling price.
        Exec("UPDATE ArtikelStam SET art_GeenAutUpdVerkoopprijs = 0 WHERE art_InternArtikelnr = @p0", intern)
        imp.ArtikelBijwerken(intern, "", 300, "H-1", "", "Nieuw", 7, 0D, 0D, 20D, 1, 1, 1, 1, 0, 0D, 0, 0D, ImportActieOmschrijving.Vragen_voor_overnemen, ImportActiePrijzen.Niet_overnemen)
        Dim a = DboArtikelStamRow.GetArtikel(m_cs, intern)
        ' The description stays "Filter", the selling price becomes 20, and the empty code leaves
        ' A in place.
        Assert.Equal("Filter 20 A", S(a.art_Omschrijving, a.art_Verkoopprijs, a.art_Kourantheidskode))
    End Sub

    Private Function Kenteken(plaat As String) As Guid
        Dim g = Guid.NewGuid()
        ' Branch 0, make Volkswagen, owner 601, odometer 1000; the chassis number ends in 004711.
        Exec("INSERT INTO Kenteken (ken_GUID, ken_Filiaalnr, ken_Kenteken, ken_Automerk, ken_Chasisnr, ken_Tellerstand, ken_Eigenaar) VALUES (@p0, 0, @p1, 'Volkswagen', 'WVWZZZ1JZXW004711', 1000, 601)", g, plaat)
        Return g
    End Function

    <Fact>
    Public Sub J002_7_AutohistorieZoekenDocumentEnTekst()
        Dim ken = Kenteken("70-HIS-7")
        Factuur(9307)
        ' Links invoice 9307 to the car with amount 140.
        EwAutohistorie.addFactuurLink(m_cs, ken, 1, 9307, Today, 140, "")
        ' Stores a small text document against the car.
        EwAutohistorie.addUpdateEigendocument(m_cs, Guid.NewGuid(), ken, "notitie.txt", 1, "Notitie", Text.Encoding.UTF8.GetBytes("distributieriem vervangen"))
        ' Both entries fall on today, so both are returned.
        Dim rows = EwAutohistorie.GetAutoHistorie(m_cs, 1, ken, "", Nothing, Nothing, Today, Today)
        Assert.Equal(2, rows.Count)
        ' The search text "REMBLOK" matches only the invoice, whose line reads "Remblokset", so
        ' the match ignores case.
        Assert.Equal({"Factuur"}, EwAutohistorie.GetAutoHistorie(m_cs, 1, ken, "REMBLOK", Nothing, Nothing, Today, Today).Select(Function(r) r.SoortCode.ToString()))
        ' Filtering on kind 3 over tomorrow and the day after returns nothing.
        Assert.Empty(EwAutohistorie.GetAutoHistorie(m_cs, 1, ken, "", {3}, Nothing, Today.AddDays(1), Today.AddDays(2)))
        Dim f = rows.First(Function(r) r.SoortCode = DboAutohistorieRow.Regelsoort.Factuur)
        ' Work order 307 is 9307 less 9000, the order number that Factuur stored.
        Assert.Equal("Factuur: 9307 - Werkorder: 307", f.ItemOmschrijving)
        Using ld = EwAutohistorie.getLinkedDocument(m_cs, f, Nothing, Nothing)
            ' The linked invoice yields its three detail lines and its one sub-line.
            Assert.Equal("3 1", S(ld.Data.Tables(0).Rows.Count, ld.Data.Tables(1).Rows.Count))
        End Using
        Using ld = EwAutohistorie.getLinkedDocument(m_cs, rows.First(Function(r) r.SoortCode = DboAutohistorieRow.Regelsoort.Eigen_document), Nothing, Nothing)
            ' The own document returns the bytes that were stored.
            Assert.Equal("distributieriem vervangen", Text.Encoding.UTF8.GetString(ld.Document))
        End Using
        Dim txt = EwAutohistorie.ExportToText(m_cs, Nothing, ken, rows, Nothing, Nothing)
        Assert.Contains("Factuurnummer: 9307", txt)
        Assert.Contains("REM-1", txt)
    End Sub

    <Fact>
    Public Sub J002_8_AutohistorieVastleggenEnVerwijderen()
        Dim ken = Kenteken("80-REG-8")
        ' Work order link with the value 10.
        Assert.True(EwAutohistorie.addWerkorderLink(m_cs, ken, 1, 4711, Today, 10, "beurt"))
        ' Odometer reading of 1500 from the RDW.
        Assert.True(EwAutohistorie.addRDWTellerstandLink(m_cs, ken, 1500, "K", Today, "T1", New List(Of Prinevia.Generic.PropertyList) From {New Prinevia.Generic.PropertyList("a", "b")}, ""))
        Assert.True(EwAutohistorie.addUpdateEigendocument(m_cs, Guid.NewGuid(), ken, "a.txt", 1, "doc", {65, 66}))
        Dim r = Rows("SELECT ah_ID, ah_Soort, ah_Tellerstand, ah_TellerstandOvergenomen FROM Autohistorie WHERE ah_KentekenGUID = @p0 ORDER BY ah_Soort", ken)
        ' The kinds come back sorted as numbers.
        Assert.Equal("1 2 10", J(r, "ah_Soort"))
        ' The entry given 1500 keeps that reading; the other two take the car's stored 1000.
        Assert.Equal("1000 1000 1500", J(r, "ah_Tellerstand"))
        ' Only the entries that took the car's reading are marked as taken over.
        Assert.Equal("True True False", J(r, "ah_TellerstandOvergenomen"))
        ' Deleting an entry also removes the documents linked to its ID.
        EwAutohistorie.deleteAutohistorieRegel(m_cs, r(0)(0))
        Assert.Empty(Rows("SELECT * FROM Documenten WHERE doc_LinkID = @p0", r(0)(0)))
        ' Deletes every entry for the car.
        EwAutohistorie.deleteAutohistorieKenteken(m_cs, ken)
        Assert.Empty(Rows("SELECT * FROM Autohistorie WHERE ah_KentekenGUID = @p0", ken))
    End Sub

    <Fact>
    Public Sub J002_9_KentekengegevensEnRestBPM()
        Dim ken = Kenteken("90-KEN-9")
        Dim k = DboKentekenRow.GetKenteken(m_cs, "90-KEN-9")
        ' Meldcode 4711 is the last four characters of the chassis number.
        Assert.Equal("4711 Volkswagen", S(k.ken_Meldcode, k.ken_CarLogoBrand))
        Dim nieuw = DboKentekenRow.AddKenteken(m_cs, "91-KEN-9")
        ' Adding a plate that already exists returns the existing row.
        Assert.Equal(nieuw.ken_GUID, DboKentekenRow.AddKenteken(m_cs, "91-KEN-9").ken_GUID)
        ' The reading is set by plate and read back by GUID.
        Assert.True(DboKentekenRow.SetTellerstand(m_cs, "90-KEN-9", 2000, "K"))
        Assert.Equal(2000, DboKentekenRow.GetTellerstand(m_cs, ken))
        Assert.True(DboKentekenRow.SetEigenaar(m_cs, nieuw.ken_GUID, 601) And DboKentekenRow.SetBestuurder(m_cs, nieuw.ken_GUID, 602))
        ' Customer 601 is expected to own exactly these two plates.
        Assert.Equal({"90-KEN-9", "91-KEN-9"}, New EwKentekenManager(New ExtDbContext(m_cs)).GetKentekensVoorKlant(601))
        ' The second plate is found for customer 602 through the driver link.
        Assert.True(DboKentekenRow.ZoekKentekenBijKlant(m_cs, 602, "91-KEN-9").MatchGevonden)
        ' Depreciation bands: under 12 months, 0 plus 2 % a month; from 12 to 600 months, 24 plus
        ' 1 % a month.
        Exec("DELETE FROM BPMtabel; INSERT INTO BPMtabel (bpmn_ouderdom_vanaf_maanden, bpmn_ouderdom_tot_maanden, bpmn_bpm_afschrijving, bpmn_maand_afschrijving) VALUES (0, 12, 0, 2), (12, 600, 24, 1)")
        Exec("UPDATE Kenteken SET ken_DatumEersteToelating = @p0, ken_BrutoBPMBedrag = 1000 WHERE ken_GUID = @p1", Today.AddMonths(-6).AddDays(1), ken)
        ' A first admission one day short of six months ago counts as six months: 1000 less 6 × 2
        ' % = 880.
        Assert.Equal(880D, DboKentekenRow.GetKenteken(m_cs, ken).BerekenRestBPM(m_cs, Today))
        Exec("DELETE FROM BPMtabel WHERE bpmn_ouderdom_tot_maanden = 600")
        Exec("UPDATE Kenteken SET ken_DatumEersteToelating = @p0 WHERE ken_GUID = @p1", Today.AddMonths(-24), ken)
        ' At 24 months no band is left, so the calculation throws BpmBepalingException.
        Assert.Throws(Of Prinevia.EasyWork.Business.Exceptions.BpmBepalingException)(Function() DboKentekenRow.GetKenteken(m_cs, ken).BerekenRestBPM(m_cs, Today))
        Dim art = Artikel("REM-1")
        Factuur(9309)
        Exec("UPDATE OrderHistHeader SET ohh_Kenteken = '90-KEN-9' WHERE ohh_Faktuurnr = 9309; UPDATE OrderHistDetail SET ohd_InternArtikelnr = @p0 WHERE ohd_Faktuurnr = 9309 AND ohd_Regelnr = 1", art)
        ' Only that line comes back in the plate's history.
        Assert.Equal("REM-1", New EwKentekenHistorie(New EwContext(m_cs, False, 1), 0, "90-KEN-9").Orderregels.Rows.Cast(Of DataRow).Single()("ohd_Artikelnr"))
    End Sub

    <Fact>
    Public Sub J002_10_BandenZoekenViaDienstEnUitArtikelnummer()
        ' Client 17 with its login, filtered to size 205/55 R16 and the manufacturer Michelin.
        Dim ws As New EwBanden(17, "banden-geheim", "garage", "welkom", m_url) With {.Breedte = 205, .Verhouding = 55, .Diameter = 16, .Fabrikant = "MICHELIN"}
        Dim dt = ws.GetBanden()
        ' The service returns two articles.
        Assert.Equal("B2055516V BM2055516H", J(dt.Rows.Cast(Of DataRow), "Artikelnr"))
        ' The net price arrives as the text "67.12".
        Assert.Equal("67.12", dt.Rows(0)("NettoPrijs"))
        ws.AlleenBandenMetVoorraad = True
        ws.BandenAantalAanvraag = 5
        ' With stock required and 5 pieces asked for, one article is left.
        Assert.Equal({"B2055516V"}, ws.GetBandenAsObjects().Select(Function(x) x.Artikelnummer))
        Assert.Contains(16, ws.GetAlleDiameters())
        ' A wrong secret makes the service call fail with a WebException.
        Assert.Throws(Of Net.WebException)(Function() New EwBanden(17, "fout", "garage", "welkom", m_url).GetBandenAsObjects())
        ' Stores the article number mask that the manager parses against.
        Exec("INSERT INTO BandenMasks (bmsk_ID, bmsk_Mask) VALUES (1, 'B&@@@##$$%')")
        ' Category 1 is the default; category 2 covers article numbers starting with "BW".
        Exec("INSERT INTO BandenCategorie (bcat_ID, bcat_Default, bcat_ArtikelnrStartsWith) VALUES (1, 1, ''), (2, 0, 'BW')")
        ' The keyword ALPIN selects category 2.
        Exec("INSERT INTO BandenCategorieKeywords (bckw_ID, bckw_Keyword, bckw_Categorie) VALUES (1, 'ALPIN', 2)")
        ' Manufacturer code M stands for MICHELIN, with -1 as its fixed category.
        Exec("INSERT INTO BandenFabrikanten (bfabr_FabrikantCode, bfabr_Fabrikant, bfabr_VasteCategorie) VALUES ('M', 'MICHELIN', -1)")
        Dim man As New EwBandenManager(m_cs)
        Dim b = man.GetBandFromArtikel("BM2055516H", "ALPIN 6")
        ' The article number gives 205, 55, 16, H and MICHELIN, and the keyword ALPIN in the
        ' description gives category 2.
        Assert.Equal("205 55 16 2 H MICHELIN", S(b.Breedte, b.Verhouding, b.Diameter, b.Categorie, b.Snelheidsaanduiding, b.Fabrikant))
        ' Without a keyword the default category 1 applies.
        Assert.Equal(1, man.GetBandFromArtikel("BM2055516V", "ENERGY").Categorie)
        ' A number that does not fit the mask gives width 0.
        Assert.Equal(0, man.GetBandFromArtikel("X2055516V", "").Breedte)
    End Sub

    <Fact>
    Public Sub OudeBandenUitEigenTabel()
        ' Adds the two columns that the old search reads.
        Exec("ALTER TABLE ArtikelVrrdLeverancier ADD avl_Leveranciernr int NULL")
        Exec("ALTER TABLE ArtikelVrrdLeverancier ADD avl_BeschikbaarNumeriek decimal(18,4) NULL")
        ' Web service supplier 310 for branch 0, with its login.
        Exec("INSERT INTO WebserviceLeveranciers (wsl_Filiaalnr, wsl_Type, wsl_Leverancier, wsl_URL, wsl_Gebruikersnaam, wsl_Wachtwoord) VALUES (0, 1, 310, 'http://127.0.0.1/intersprint', 'inter', 'sprint')")
        Dim inter = Artikel("BO2154517V"), eigen = Artikel("BO2256017H")
        ' Moves one of the two articles to supplier 310.
        Exec("UPDATE ArtikelStam SET art_HoofdLevnr = 310 WHERE art_InternArtikelnr = @p0", inter)
        Exec("INSERT INTO Banden (bndn_InternArtikelnr, bndn_Breedte, bndn_Verhouding, bndn_Diameter, bndn_Snelheidsaanduiding, bndn_Fabrikant, bndn_Afbeelding) VALUES (@p0, 215, 45, 17, 'V', 'MICHELIN', 'band.jpg'), (@p1, 225, 60, 17, 'H', 'MICHELIN', 'band.jpg')", inter, eigen)
        ' Searching by width 215 finds the supplier 310 tyre.
        Dim dt = New EwBanden_old(m_cs) With {.Breedte = 215}.GetBanden()
        ' Its picture value is the encrypted caret-joined text of the supplier name, the file and
        ' that supplier's login.
        Assert.Equal(Prinevia.Generic.MainLib.UrlEncrypt("INTERSPRINT^band.jpg^inter^sprint"), dt.Rows.Cast(Of DataRow).Single()("Afbeelding"))
        Dim xml As New IO.StringWriter()
        ' Serialises an old search set to width 225.
        Call New Xml.Serialization.XmlSerializer(GetType(EwBanden_old)).Serialize(xml, New EwBanden_old(m_cs) With {.Breedte = 225})
        ' Building a search from that XML restores the width filter.
        dt = New EwBanden_old(m_cs, xml.ToString()).GetBanden()
        ' The picture value of the article not linked to supplier 310 encrypts only the file name.
        Assert.Equal(S("BO2256017H", Prinevia.Generic.MainLib.UrlEncrypt("band.jpg")), S(dt.Rows.Cast(Of DataRow).Single()("Artikelnr"), dt.Rows(0)("Afbeelding")))
    End Sub

    <Fact>
    Public Sub HerhalingPerMaandOverJaargrensEnOpNdeWeekdag()
        Dim her = DboPlanningHerhalingRow.GetEmptyRow(m_cs)
        her.her_PerPeriode = CByte(DboPlanningHerhalingRow.PerPeriods.Maand)
        her.her_Periode = 5
        ' Every 5 months from 10 October 2024: 10 March 2025 is exactly five months on, so it
        ' recurs.
        Assert.True(DboPlanningHerhalingRow.AppointmentIsRecurring(her, New Date(2025, 3, 10), New Date(2024, 10, 10)))
        her.her_Periode = 1
        her.her_OpDinsdag = True
        her.her_IedereZoveelste = CByte(DboPlanningHerhalingRow.EveryNths.Third)
        ' Monthly on the third Tuesday: the Tuesdays of October 2024 fall on the 1st, 8th and
        ' 15th, so the 15th is the third.
        Assert.True(DboPlanningHerhalingRow.AppointmentIsRecurring(her, New Date(2024, 10, 15), New Date(2024, 1, 1)))
        her.her_OpDinsdag = False
        her.her_OpMaandag = True
        her.her_IedereZoveelste = CByte(DboPlanningHerhalingRow.EveryNths.Last)
        ' Last Monday: September 2024 has Mondays up to the 30th, so the 23rd is not the last.
        Assert.False(DboPlanningHerhalingRow.AppointmentIsRecurring(her, New Date(2024, 9, 23), New Date(2024, 1, 1)))
    End Sub

End Class
