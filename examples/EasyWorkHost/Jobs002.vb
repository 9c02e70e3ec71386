' Jobs J002-2 … J002-10 of part 002 PrineviaEasyWorkCore (library; the outside program passes the connection string). Each job puts in its own rows.
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.QuickORM

Partial Public Class HostJobs

    Private Shared Sub Sql002(cs As String, sql As String, ParamArray values As Object())
        Call New ExtDbContext(cs).ExecuteNonQuery(sql, values)
    End Sub

    ''' <summary>
    ''' Only the first result row comes back; callers index it by position or column name, so their
    ''' query has to yield at least one row.
    ''' </summary>
    Private Shared Function Row002(cs As String, sql As String, ParamArray values As Object()) As DataRow
        Return New ExtDbContext(cs).GetFirstDataRow(sql, values)
    End Function

    ''' <summary>An article (group 12, POP code BOS, price 100.00) with stock data in branch 1; returns its internal number.</summary>
    Public Shared Function InsertArtikel002(cs As String, artikelnr As String) As Integer
        ' Stock rows are removed through the article number before the master row, so a rerun
        ' replaces the article instead of adding a second one with the same number.
        Sql002(cs, "DELETE FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr IN (SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = @p0)", artikelnr)
        Sql002(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr = @p0", artikelnr)
        ' The internal number is not supplied; the database assigns it, which is why it is read
        ' back by article number. Group 12, POP code BOS and price 100 are the values J002_2
        ' passes to GetKorting.
        Sql002(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Omschrijving, art_Artikelgroep, art_Kourantheidskode, art_Verkoopprijs, art_Prijseenheid, art_GUID) VALUES (@p0, 'Remblokset voor', 12, 'BOS', 100, 1, @p1)", artikelnr, Guid.NewGuid())
        Dim intern As Integer = Row002(cs, "SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = @p0", artikelnr)(0)
        ' Stock data exist only for branch 1, with average purchase price 40 against sales price
        ' 100.
        Sql002(cs, "INSERT INTO ArtikelVrrdGeg (avr_InternArtikelnr, avr_Filiaalnr, avr_GemiddeldeInkoopPrijs) VALUES (@p0, 1, 40)", intern)
        Return intern
    End Function

    ''' <summary>J002-2: sales price of article BOS-100 (gross 100.00) for customer 501 (kind 3) by quantity, for a walk-in of kind 4, and on an internal order.</summary>
    Public Shared Sub J002_2(args As String())
        Dim cs = Setting("EasyWork")
        Dim art = InsertArtikel002(cs, "BOS-100")
        ' ATPFin is cut down to one known row, so the run does not depend on settings already in
        ' the database.
        Sql002(cs, "DELETE FROM ATPFin; INSERT INTO ATPFin (fin_Key, fin_IntBasisprijs, fin_IntOpslagPerc) VALUES (1, 1, 20)")
        ' All three condition tables are emptied, so the rows inserted below are the only
        ' conditions, scales and campaigns the price lookup can find.
        Sql002(cs, "DELETE FROM KortVerkKond; DELETE FROM KortVerkStaffel; DELETE FROM KortVerkActie")
        ' Customer 501: 15 % on group 12 for POP codes starting with BO; from 10 pieces a fixed price of 80.00. Kind 4: 25 % campaign on group 12.
        Sql002(cs, "INSERT INTO KortVerkKond (vkk_Klantnr, vkk_Klantsoort, vkk_Artikelgroep, vkk_InternArtikelnr, vkk_Popcode, vkk_IsKorting, vkk_PrijsOfKorting) VALUES (501, 0, 12, 0, 'BO', 1, 15)")
        ' The scale row is tied to this article's internal number, and its window runs from a week
        ' back to thirty days ahead, so it is current whatever day the job runs.
        Sql002(cs, "INSERT INTO KortVerkStaffel (vkks_InternArtikelnr, vkks_Klantnr, vkks_Aantal, vkks_DatumVan, vkks_DatumTot, vkks_IsKorting, vkks_PrijsOfKorting) VALUES (@p0, 501, 10, @p1, @p2, 0, 80)", art, Today.AddDays(-7), Today.AddDays(30))
        ' The campaign row leaves the article at 0 and names only group 12 and kind 4; its window
        ' runs from yesterday to fourteen days ahead.
        Sql002(cs, "INSERT INTO KortVerkActie (vkka_InternArtikelnr, vkka_Artikelgroep, vkka_Klantsoort, vkka_DatumVan, vkka_DatumTot, vkka_IsKorting, vkka_PrijsOfKorting) VALUES (0, 12, 4, @p0, @p1, 1, 25)", Today.AddDays(-1), Today.AddDays(14))
        ' Tuples are (customer, kind, quantity, order kind): 501 at 1 piece and at 10, the scale
        ' threshold; a kind-4 walk-in; an internal order; and customer 777 of kind 5, whom none of
        ' the inserted rows names.
        For Each c In {(501, 3, 1, EwSoortOrder.WebShop), (501, 3, 10, EwSoortOrder.WebShop), (0, 4, 1, EwSoortOrder.WebShop), (0, 0, 1, EwSoortOrder.Intern), (777, 5, 1, EwSoortOrder.WebShop)}
            ' GetKorting takes the kind before the customer number, the reverse of the tuple
            ' order; group 12, POP code BOS and gross price 100 repeat what InsertArtikel002
            ' stored.
            Dim k = EwKorting.GetKorting(cs, c.Item2, c.Item1, art, 12, "BOS", 100, c.Item3, c.Item4, 1, 1, 1)
            Console.WriteLine("klant {0} soort {1} aantal {2} {3}: {4} {5}% {6} netto {7:0.00}", c.Item1, c.Item2, c.Item3, c.Item4, k.Kortingscode, k.KortingsPercentage, If(k.IsKorting, "korting", "prijs"), k.BerekendeNettoPrijs)
        Next
        ' Counts what the lookup tables hold for customer 501; one condition row and one scale row
        ' were inserted above.
        Console.WriteLine("verkoopcondities klant 501: {0}, staffelprijzen: {1}", DboKortVerkKond.GetByKlantnr(cs, 501).Rows.Count, DboKortVerkStaffel.GetByKlantnr(cs, 501).Rows.Count)
    End Sub

    ''' <summary>Invoice of branch 1 for customer 501: a brake set, a composite line (two sub-lines) and a text line linked to it.</summary>
    Public Shared Sub InsertFactuur002(cs As String, factuurnr As Integer)
        ' Sub-lines, lines and header are removed in that order, so a rerun with the same invoice
        ' number starts empty; the sub-line delete matches on invoice number alone.
        Sql002(cs, "DELETE FROM OrderHistDetailSub WHERE ohds_Faktuurnr = @p0", factuurnr)
        Sql002(cs, "DELETE FROM OrderHistDetail WHERE ohd_Filiaalnr = 1 AND ohd_Faktuurnr = @p0", factuurnr)
        Sql002(cs, "DELETE FROM OrderHistHeader WHERE ohh_Filiaalnr = 1 AND ohh_Faktuurnr = @p0", factuurnr)
        ' The header totals match the lines: 85 + 100 + 0 = 185 excluding VAT, and 185 × 1.21 =
        ' 223.85.
        Sql002(cs, "INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Ordernr, ohh_Klantnr, ohh_Naam, ohh_Adres, ohh_Nr, ohh_Postcode, ohh_Plaats, ohh_Kenteken, ohh_Kilometerstand, ohh_Faktuurdatum, ohh_TotaalbedragExclBtw, ohh_Totaalfaktuur, ohh_Soort, ohh_Passant) " &
               "VALUES (1, @p0, 4711, 501, 'Garage De Vries', 'Dorpsstraat', '1', '1234 AB', 'Ergens', '12-ABC-3', 120000, @p1, 185.00, 223.85, 1, 0)", factuurnr, Today.AddDays(-3))
        ' This one GUID is the composite line's UniqueID, the text line's LinkID and every
        ' sub-line's OrderDetailID, which ties the three tables together.
        Dim samengesteld = Guid.NewGuid()
        ' Tuple fields are line number, kind, article, description, quantity, price, UniqueID and
        ' LinkID; the text line has quantity and price 0, so its totals are 0.
        For Each r In {(1, "A", "BOS-100", "Remblokset voor", 1D, 85D, Guid.NewGuid(), Guid.Empty), (2, "S", "", "Grote beurt", 1D, 100D, samengesteld, Guid.Empty), (3, "T", "", "Inclusief milieutoeslag", 0D, 0D, Guid.NewGuid(), samengesteld)}
            ' Quantity fills all three quantity columns and price fills gross and net; the totals
            ' are quantity × price and that × 1.21, for example 1 × 85 = 85 and 102.85.
            Sql002(cs, "INSERT INTO OrderHistDetail (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Ordernr, ohd_Regelnr, ohd_Regelsoort, ohd_Artikelnr, ohd_Omschrijving, ohd_Aantal, ohd_AantalOorspronkelijk, ohd_AantalTeLeveren, ohd_Brutoprijs, ohd_Nettoprijs, ohd_RegelTotaal, ohd_RegelTotaalInclBTW, ohd_Btwcode, ohd_ArtikelGroep, ohd_UniqueID, ohd_LinkID, ohd_Printen) " &
                   "VALUES (1, @p0, 4711, @p1, @p2, @p3, @p4, @p5, @p5, @p5, @p6, @p6, @p7, @p8, 2, 12, @p9, @p10, 1)", factuurnr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item5 * r.Item6, r.Item5 * r.Item6 * 1.21D, r.Item7, r.Item8)
        Next
        ' The sub-lines add up to the composite price: 4 × 15 + 1 × 40 = 100.
        For Each r In {(1, "OLIE-5W30", "Motorolie 5W30", 4D, 15D), (2, "OF-1234", "Oliefilter", 1D, 40D)}
            Sql002(cs, "INSERT INTO OrderHistDetailSub (ohds_ID, ohds_OrderDetailID, ohds_Filiaalnr, ohds_Ordernr, ohds_Faktuurnr, ohds_Regelnr, ohds_Regelsoort, ohds_Artikelnr, ohds_Omschrijving, ohds_Aantal, ohds_Brutoprijs, ohds_Nettoprijs, ohds_RegelTotaal, ohds_Printen) " &
                   "VALUES (@p0, @p1, 1, 4711, @p2, @p3, 'A', @p4, @p5, @p6, @p7, @p7, @p8, 1)", Guid.NewGuid(), samengesteld, factuurnr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item4 * r.Item5)
        Next
    End Sub

    ''' <summary>
    ''' Prints an order's header, lines and sub-lines; when the header is missing, the lines are
    ''' still listed.
    ''' </summary>
    Private Shared Sub PrintOrder002(cs As String, filiaalnr As Integer, ordernr As Integer)
        Dim ctx As New ExtDbContext(cs)
        Dim h = ctx.GetFirstDataRow("SELECT * FROM OrderHeader WHERE oh_Filiaalnr = @p0 AND oh_Ordernr = @p1", filiaalnr, ordernr)
        ' A DBNull total drops the total part instead of formatting a null.
        If h IsNot Nothing Then Console.WriteLine("order {0}/{1}: klant {2} {3}, status {4}{5}", filiaalnr, ordernr, h("oh_Klantnr"), h("oh_Naam"), h("oh_Status"), If(IsDBNull(h("oh_TotaalbedragExclBtw")), "", String.Format(", totaal excl. btw {0:0.00}", h("oh_TotaalbedragExclBtw"))))
        Dim lines = ctx.GetDataTable("SELECT * FROM OrderDetail WHERE od_Filiaalnr = @p0 AND od_Ordernr = @p1 ORDER BY od_Regelnr", filiaalnr, ordernr)
        Dim subs = ctx.GetDataTable("SELECT * FROM OrderDetailSub WHERE ods_Filiaalnr = @p0 AND ods_Ordernr = @p1 ORDER BY ods_Regelnr", filiaalnr, ordernr)
        For Each l As DataRow In lines.Rows
            ' Finds the line this one links to: its od_LinkID must be set, not Guid.Empty, and
            ' equal some line's od_UniqueID; a linked line prints with that line's number
            ' appended.
            Dim link = lines.Rows.Cast(Of DataRow).FirstOrDefault(Function(x) Not IsDBNull(l("od_LinkID")) AndAlso Not Guid.Empty.Equals(l("od_LinkID")) AndAlso x("od_UniqueID").Equals(l("od_LinkID")))
            Console.WriteLine("  {0} {1} {2,-10} {3,-28} {4,6:0.##} x {5,7:0.00} = {6,8:0.00}{7}", l("od_Regelnr"), l("od_Regelsoort"), l("od_Artikelnr"), l("od_Omschrijving"), l("od_Aantal"), l("od_Nettoprijs"), l("od_RegelTotaal"), If(link Is Nothing, "", " (bij regel " & link("od_Regelnr").ToString() & ")"))
            ' A sub-line belongs to a line when its ods_OrderDetailID equals that line's
            ' od_UniqueID; it prints indented under it.
            For Each sr In subs.Rows.Cast(Of DataRow).Where(Function(x) x("ods_OrderDetailID").Equals(l("od_UniqueID")))
                Console.WriteLine("      - {0} {1,-10} {2,-24} {3,6:0.##} x {4,7:0.00} = {5,8:0.00}", sr("ods_Regelnr"), sr("ods_Artikelnr"), sr("ods_Omschrijving"), sr("ods_Aantal"), sr("ods_Nettoprijs"), sr("ods_RegelTotaal"))
            Next
        Next
    End Sub

    ''' <summary>J002-3 [factuurnr]: credits invoice 9001 of branch 1 as a new work order (number from the sequence) and prints that order.</summary>
    Public Shared Sub J002_3(args As String())
        ' The invoice number is the first argument, with 9001 as the default passed to Arg; CInt
        ' throws on text that is not a number.
        Dim cs = Setting("EasyWork"), factuurnr = CInt(Arg(args, 0, "9001"))
        InsertFactuur002(cs, factuurnr)
        Dim id As EwOrderId
        ' The session lives only for MaakWerkorder and is disposed before the new order is read
        ' back through separate contexts.
        Using s = New Prinevia.Common.Data.SqlSessionFactory(cs).OpenSession()
            id = New EwCrediteren(s).MaakWerkorder(1, factuurnr)
        End Using
        Console.WriteLine("creditorder: " & id.ToString())
        ' Prints by the branch and number the credit returned, not by fixed numbers.
        PrintOrder002(cs, id.Filiaalnr, id.Ordernr)
    End Sub

    ''' <summary>A work order of branch 1 for customer 501 with four article lines and a text line.</summary>
    Public Shared Sub InsertWerkorder002(cs As String, ordernr As Integer)
        ' Clears the order's sub-lines, lines and header in branch 1, so every run rebuilds it
        ' from scratch.
        Sql002(cs, "DELETE FROM OrderDetailSub WHERE ods_Filiaalnr = 1 AND ods_Ordernr = @p0", ordernr)
        Sql002(cs, "DELETE FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0", ordernr)
        Sql002(cs, "DELETE FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = @p0", ordernr)
        Sql002(cs, "INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_Naam, oh_Kenteken, oh_Status) VALUES (1, @p0, 501, 'Garage De Vries', '12-ABC-3', 10)", ordernr)
        ' Line totals are 85, 4 × 15 = 60, 40, 2 × 12.5 = 25, and 0 for the text line; every line
        ' gets its own UniqueID and an empty LinkID, so none starts linked.
        For Each r In {(1, "A", "BOS-100", "Remblokset voor", 1D, 85D), (2, "A", "OLIE-5W30", "Motorolie 5W30", 4D, 15D), (3, "A", "OF-1234", "Oliefilter", 1D, 40D), (4, "A", "WB-600", "Ruitenwisser", 2D, 12.5D), (5, "T", "", "Klant wacht", 0D, 0D)}
            ' od_InternRegelnr repeats the line number because @p1 is bound twice.
            Sql002(cs, "INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_Regelsoort, od_Artikelnr, od_Omschrijving, od_Aantal, od_Brutoprijs, od_Nettoprijs, od_RegelTotaal, od_Btwcode, od_UniqueID, od_LinkID, od_Printen) " &
                   "VALUES (1, @p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, @p6, @p7, 2, @p8, @p9, 1)", ordernr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item5 * r.Item6, Guid.NewGuid(), Guid.Empty)
        Next
    End Sub

    ''' <summary>
    ''' Looks a line up by article number within branch 1, so the caller needs no generated
    ''' UniqueIDs.
    ''' </summary>
    Private Shared Function RegelId002(cs As String, ordernr As Integer, artikelnr As String) As Guid
        Return Row002(cs, "SELECT od_UniqueID FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0 AND od_Artikelnr = @p1", ordernr, artikelnr)(0)
    End Function

    ''' <summary>
    ''' Descending line order returns the highest-numbered line of the kind, that is, the last one.
    ''' </summary>
    Private Shared Function SoortRegel002(cs As String, ordernr As Integer, soort As String) As Guid
        Return Row002(cs, "SELECT od_UniqueID FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0 AND od_Regelsoort = @p1 ORDER BY od_Regelnr DESC", ordernr, soort)(0)
    End Function

    ''' <summary>J002-4: on work order 4801: merges oil and filter into a composite line and splits it again, merges them once more and deletes the composite with its sub-lines,
    ''' copies the lines of invoice 9001 in at line 2, stores its composite line as a composite article and places that in work order 4802.</summary>
    Public Shared Sub J002_4(args As String())
        ' One EwContext for branch 1 serves every order and line operation in the job.
        Dim cs = Setting("EasyWork"), ctx As New EwContext(cs, False, 1)
        InsertWerkorder002(cs, 4801)
        InsertWerkorder002(cs, 4802)
        ' Cuts order 4802 back to its first line before the composite article is placed in it.
        Sql002(cs, "DELETE FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = 4802 AND od_Regelnr > 1")
        InsertFactuur002(cs, 9001)
        Dim order As New EwOrder(ctx, 4801)
        ' The print reports success as a non-empty id; the same id is then used to undo the merge.
        Dim samen = order.VoegRegelsSamen(New List(Of Guid) From {RegelId002(cs, 4801, "OLIE-5W30"), RegelId002(cs, 4801, "OF-1234")})
        Console.WriteLine("VoegRegelsSamen (olie, filter): {0}", samen <> Guid.Empty)
        PrintOrder002(cs, 1, 4801)
        Console.WriteLine("Terugzetten: {0}", New EwOrderDetail(ctx, samen).Terugzetten())
        PrintOrder002(cs, 1, 4801)
        ' The lines are looked up again by article rather than by the earlier ids; this call
        ' passes an extra argument 1.
        samen = order.VoegRegelsSamen(New List(Of Guid) From {RegelId002(cs, 4801, "OLIE-5W30"), RegelId002(cs, 4801, "OF-1234")}, 1)
        Console.WriteLine("VoegRegelsSamen, VerwijderMetSubRegels: {0}", New EwOrderDetail(ctx, samen).VerwijderMetSubRegels())
        PrintOrder002(cs, 1, 4801)
        ' Invoice lines are read in line order and wrapped as DboOrderHistDetailRow, the form
        ' VoegToeAanOrder takes.
        Dim regels = New ExtDbContext(cs).GetDataTable("SELECT * FROM OrderHistDetail WHERE ohd_Filiaalnr = 1 AND ohd_Faktuurnr = 9001 ORDER BY ohd_Regelnr").Rows.Cast(Of DataRow).Select(Function(r) New DboOrderHistDetailRow(r)).ToList()
        ' The copied invoice lines go in at position 2 of order 4801.
        Console.WriteLine("VoegToeAanOrder (factuur 9001, op regel 2): {0}", EwWerkorderFuncties.VoegToeAanOrder(ctx, 4801, regels, 2))
        PrintOrder002(cs, 1, 4801)
        ' Takes the last composite line of 4801 and stores it as a composite article under the
        ' name of the invoice's composite line.
        Dim sa = EwSamengesteldArtikel.CreateFromOrderRegel(ctx, SoortRegel002(cs, 4801, "S"), "Grote beurt")
        ' ID is nullable, and .Value throws if the created article has no id.
        EwSamengesteldArtikel.PlaatsInOrder(cs, 1, 4802, sa.ID.Value)
        ' Reads the stored name back to show that the article exists in the table.
        Console.WriteLine("samengesteld artikel {0} in order 4802 geplaatst", Row002(cs, "SELECT sga_naam FROM SamengesteldArtikel WHERE sga_id = @p0", sa.ID.Value)(0))
        PrintOrder002(cs, 1, 4802)
    End Sub

    ''' <summary>Customer 501 (relation "Garage De Vries") with e-mail, phone and mobile number; returns the relation number.</summary>
    Public Shared Function InsertKlant002(cs As String, klantnr As Integer, email As String, telefoon As String, mobiel As String, bijgewerkt As Date) As Integer
        ' The relation is found through the customer link and deleted before the link itself, so a
        ' rerun leaves no orphan relation.
        Sql002(cs, "DELETE FROM Relaties WHERE rel_InternRelatienr IN (SELECT kla_Relatienr FROM RelKlanten WHERE kla_Klantnr = @p0); DELETE FROM RelKlanten WHERE kla_Klantnr = @p0", klantnr)
        Sql002(cs, "INSERT INTO Relaties (rel_Naam, rel_EmailAdres, rel_Telefoonnr, rel_Mobielnr, TmsUpdate) VALUES ('Garage De Vries', @p0, @p1, @p2, @p3)", email, telefoon, mobiel, bijgewerkt)
        ' Takes the highest relation number as the one just inserted; this holds only while
        ' nothing else inserts into Relaties in between.
        Dim rel As Integer = Row002(cs, "SELECT MAX(rel_InternRelatienr) FROM Relaties")(0)
        ' The link row ties the customer number to the new relation and marks it active with a
        ' fresh GUID.
        Sql002(cs, "INSERT INTO RelKlanten (kla_Klantnr, kla_Relatienr, kla_Actief, kla_GUID) VALUES (@p0, @p1, 1, @p2)", klantnr, rel, Guid.NewGuid())
        Return rel
    End Function

    ''' <summary>J002-5: work order 4805 has other contact data than customer 501: the check reports it (and whether the customer's data are older), then the order takes the customer's data.</summary>
    Public Shared Sub J002_5(args As String())
        Dim cs = Setting("EasyWork")
        ' The customer data are stamped thirty days back and the order below one day back, so the
        ' customer's data are the older.
        InsertKlant002(cs, 501, "info@devries.example", "0201234567", "0612345678", Now.AddDays(-30))
        Sql002(cs, "DELETE FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = 4805")
        ' The order's e-mail fields differ from the customer's, and its phone fields equal the
        ' customer's mobile number, not the phone number.
        Sql002(cs, "INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_CorrKlantnr, oh_Naam, oh_CorrEMail, oh_CorrTelefoonnr, oh_EMail, oh_Telefoonnr, TmsUpdate) VALUES (1, 4805, 501, 501, 'Garage De Vries', 'jan@devries.example', '0612345678', 'jan@devries.example', '0612345678', @p0)", Now.AddDays(-1))
        Dim r = OrderFunctions.ControleerContactgegevens(cs, 1, 4805)
        Console.WriteLine("ControleerContactgegevens: afwijkend {0}, klantgegevens verouderd {1}", r.Afwijkend, r.KlantgegevensVerouderd)
        ' The overwrite comes after the check, so the first report shows the original differences.
        OrderFunctions.OverschrijfContactgegevens(cs, 1, 4805)
        Dim h = Row002(cs, "SELECT oh_CorrEMail, oh_CorrTelefoonnr FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = 4805")
        Console.WriteLine("OverschrijfContactgegevens: order e-mail {0}, telefoon {1}", h("oh_CorrEMail"), h("oh_CorrTelefoonnr"))
        ' After the overwrite, the correspondence phone is set back to the customer's mobile
        ' number, to show how a match on mobile rather than phone is judged.
        Sql002(cs, "UPDATE OrderHeader SET oh_CorrTelefoonnr = '0612345678' WHERE oh_Filiaalnr = 1 AND oh_Ordernr = 4805")
        r = OrderFunctions.ControleerContactgegevens(cs, 1, 4805)
        Console.WriteLine("zelfde e-mail, telefoon = mobiel nummer klant: afwijkend {0}", r.Afwijkend)
    End Sub

    ''' <summary>The user's answer to EwArtikelImport's questions: take the description over, keep the price.</summary>
    Public Shared Sub Antwoord002(message As String, ByRef result As MsgBoxResult)
        ' Contains is case-sensitive: only a message with lowercase "omschrijving" gets Yes, and
        ' every other question gets No.
        result = If(message.Contains("omschrijving"), MsgBoxResult.Yes, MsgBoxResult.No)
        Console.WriteLine("  vraag: {0} -> {1}", message, result)
    End Sub

    Private Shared Sub PrintArtikel002(cs As String, intern As Integer)
        Dim ctx As New ExtDbContext(cs)
        Dim a = DboArtikelStamRow.GetArtikel(cs, intern)
        Console.WriteLine("  artikel {0}: {1} '{2}' groep {3} lev {4} prijs {5:0.00} courant {6} (was {7}) btw {8} voorraadkode {9} EAN {10} herkomst {11} vaste verkoopprijs {12}", intern, a.art_Artikelnr, a.art_Omschrijving, a.art_Artikelgroep, a.art_HoofdLevnr, a.art_Verkoopprijs, a.art_Kourantheidskode, a.art_Kourantheidskode_Voorlaatste, a.art_BTWCode, a.art_Kode_voorraad, a.art_Barcode, a.art_Herkomst_Artikel, a.art_GeenAutUpdVerkoopprijs)
        For Each r As DataRow In ctx.GetDataTable("SELECT * FROM ArtikelInkoop WHERE arti_InternArtikelnr = @p0", intern).Rows
            ' CDec with 0.## prints the trade discount without trailing zeros: 20 as 20 and 12.50
            ' as 12.5.
            Console.WriteLine("  inkoop lev {0}: {1} {2:0.00} -{3}% eenheid {4} ({5})", r("arti_Levnr"), r("arti_ArtikelnrLev"), r("arti_InkoopPrijs"), CDec(r("arti_InkoopHandelsKorting")).ToString("0.##"), r("arti_Prijseenheid"), r("arti_Valuta"))
        Next
        ' One line per branch that has stock data, in branch order.
        For Each r As DataRow In ctx.GetDataTable("SELECT * FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr = @p0 ORDER BY avr_Filiaalnr", intern).Rows
            Console.WriteLine("  voorraad filiaal {0}: gemiddelde inkoopprijs {1:0.00}", r("avr_Filiaalnr"), r("avr_GemiddeldeInkoopPrijs"))
        Next
    End Sub

    ''' <summary>J002-6: supplier 300 delivers article OF-1234 (his number LEV-OF1234, his group 7): creates it from group 12's standard, finds it again, then updates it (the user is asked).</summary>
    Public Shared Sub J002_6(args As String())
        Dim cs = Setting("EasyWork")
        ' Supplier 300's purchase rows, the stock rows and the article are removed in that order,
        ' so creation starts with no OF-1234 present.
        Sql002(cs, "DELETE FROM ArtikelInkoop WHERE arti_Levnr = 300; DELETE FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr IN (SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = 'OF-1234'); DELETE FROM ArtikelStam WHERE art_Artikelnr = 'OF-1234'")
        ' Group 12's standard row holds the defaults for a new article in that group, with 300 as
        ' main supplier.
        Sql002(cs, "DELETE FROM ArtikelStandaard WHERE arts_Artikelgroep = 12; INSERT INTO ArtikelStandaard (arts_Artikelgroep, arts_Kode_voorraad, arts_HoofdLevnr, arts_BTWCode, arts_Verkoopeenheid, arts_Prijseenheid, arts_GeenAutUpdVerkoopprijs, arts_Actief) VALUES (12, 1, 300, 2, 1, 1, 1, 0)")
        ' Maps supplier 300's own group "7" onto group 12.
        Sql002(cs, "DELETE FROM RaiArtgroepLev WHERE agl_Leverancier = 300; INSERT INTO RaiArtgroepLev (agl_Leverancier, agl_ArtgroepLev, agl_Artgroep) VALUES (300, '7', 12)")
        ' With two branches present, PrintArtikel002 shows which branches got stock data.
        Sql002(cs, "DELETE FROM Bdrnaam; INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Filiaalnaam) VALUES (1, 'Ergens'), (2, 'Elders')")
        Dim imp As New EwArtikelImport(New ExtDbContext(cs))
        ' Every question the import raises is answered by Antwoord002 instead of a dialog.
        AddHandler imp.ShowMessageBox, AddressOf Antwoord002
        Dim intern = imp.ArtikelAanmaken(12, "A", 300, "OF-1234", "LEV-OF1234", "Oliefilter", 7, 10D, 20D, 14.95D, 1, 1, 1, 1, 1, 0, 0D, 0, 0D, "8712345678901", "BOSCH", ImportActieOmschrijving.Direct_overnemen, -1, 1)
        Console.WriteLine("ArtikelAanmaken: {0}", intern)
        PrintArtikel002(cs, intern)
        ' exact and gevonden are ByRef outputs of ArtikelAanwezig.
        Dim exact As Boolean, gevonden As List(Of DboArtikelStamRow) = Nothing
        ' Visual Basic evaluates arguments left to right, so ArtikelAanwezig runs and fills exact
        ' and gevonden before the later arguments read them.
        Console.WriteLine("ArtikelAanwezig (LEV-OF1234 bij 300): {0}, exact {1}: {2}", imp.ArtikelAanwezig("OF-1234", "LEV-OF1234", 300, "7", exact, gevonden), exact, String.Join(", ", gevonden.Select(Function(a) a.art_InternArtikelnr & " " & a.art_Artikelnr)))
        ' The same lookup without the supplier's own article number, leaving article number,
        ' supplier and supplier group.
        Console.WriteLine("ArtikelAanwezig (OF-1234, groep 7 van 300): {0}, exact {1}", imp.ArtikelAanwezig("OF-1234", "", 300, "7", exact, gevonden), exact)
        Console.WriteLine("ArtikelAanwezig (XX-999): {0}", imp.ArtikelAanwezig("XX-999", "", 300, "", exact, gevonden))
        Console.WriteLine("ArtikelBijwerken (courant B, inkoop 11.00, verkoop 15.95):")
        ' Both the description and the price actions are set to ask, so each question goes to
        ' Antwoord002 and its answer decides what changes.
        imp.ArtikelBijwerken(intern, "B", 300, "OF-1234", "LEV-OF1234", "Oliefilter P9192", 7, 11D, 20D, 15.95D, 1, 1, 1, 1, 0, 0D, 0, 0D, ImportActieOmschrijving.Vragen_voor_overnemen, ImportActiePrijzen.Vragen_voor_overnemen)
        PrintArtikel002(cs, intern)
    End Sub

    ''' <summary>The job's own document exporter: loads an invoice from OrderHistHeader/OrderHistDetail and writes it as a one-page PDF.</summary>
    Public Class FactuurExporter002
        Implements IDocumentExporter
        ''' <summary>
        ''' Fixed at construction; each load opens its own context on it.
        ''' </summary>
        Private ReadOnly m_cs As String
        ''' <summary>
        ''' The loaded invoice as text: a heading, one line per detail row, then the total. It is
        ''' Nothing until LoadDocument and cleared by CloseDocument, so ExportToPdf needs a load in
        ''' between.
        ''' </summary>
        Private m_regels As List(Of String)
        Public Property Achtergrond As Boolean
        Public Sub New(cs As String)
            m_cs = cs
        End Sub
        Public Sub LoadDocument(filiaalnr As Integer, soort As Integer, documentnr As Integer) Implements IDocumentExporter.LoadDocument
            Dim ctx As New ExtDbContext(m_cs)
            ' Branch 0 matches the invoice in any branch, and soort is not used; an unknown number
            ' throws ArgumentException.
            Dim h = ctx.GetFirstDataRow("SELECT * FROM OrderHistHeader WHERE (ohh_Filiaalnr = @p0 OR @p0 = 0) AND ohh_Faktuurnr = @p1", filiaalnr, documentnr)
            If h Is Nothing Then Throw New ArgumentException("Factuur " & documentnr & " niet gevonden")
            m_regels = New List(Of String) From {String.Format("Factuur {0} van {1:dd-MM-yyyy} - {2}", documentnr, h("ohh_Faktuurdatum"), h("ohh_Naam"))}
            ' Lines are read with the branch of the header that was found, so a branch-0 load
            ' still gets the lines of one branch.
            For Each r As DataRow In ctx.GetDataTable("SELECT * FROM OrderHistDetail WHERE ohd_Filiaalnr = @p0 AND ohd_Faktuurnr = @p1 ORDER BY ohd_Regelnr", h("ohh_Filiaalnr"), documentnr).Rows
                m_regels.Add(String.Format("{0} {1} {2:0.##} x {3:0.00} = {4:0.00}", r("ohd_Regelnr"), r("ohd_Omschrijving"), r("ohd_Aantal"), r("ohd_Nettoprijs"), r("ohd_RegelTotaal")))
            Next
            m_regels.Add(String.Format("Totaal {0:0.00}", h("ohh_Totaalfaktuur")))
        End Sub
        Public Sub SetBackground() Implements IDocumentExporter.SetBackground
            ' Only sets the flag; the copy stamp is drawn later, in ExportToPdf.
            Achtergrond = True
        End Sub
        Public Sub ExportToPdf(filePath As String) Implements IDocumentExporter.ExportToPdf
            Using f = IO.File.Create(filePath)
                ' The file overload hands off to the stream overload, and Using closes the file
                ' even when drawing fails.
                ExportToPdf(f)
            End Using
        End Sub
        Public Sub ExportToPdf(stream As IO.Stream) Implements IDocumentExporter.ExportToPdf
            Dim pdf As New C1.C1Pdf.C1PdfDocument()
            Using font As New Font("Arial", 10)
                ' The stamp goes at the top right only after SetBackground was called.
                If Achtergrond Then pdf.DrawString("KOPIE", font, Brushes.Gray, New PointF(500, 20))
                For i = 0 To m_regels.Count - 1
                    pdf.DrawString(m_regels(i), font, Brushes.Black, New PointF(50, 60 + 16 * i))
                Next
            End Using
            ' Saves into the caller's stream without closing it; the caller owns it.
            pdf.Save(stream)
        End Sub
        Public Sub CloseDocument() Implements IDocumentExporter.CloseDocument
            ' Releases the lines, so a later export needs a new LoadDocument first.
            m_regels = Nothing
        End Sub
    End Class

    ''' <summary>Plate 12-ABC-3 (Volkswagen Golf, 120000 km, owner 501); returns its guid.</summary>
    Public Shared Function InsertKenteken002(cs As String, kenteken As String) As Guid
        ' The GUID is made here and returned, so callers can reach the plate's history rows
        ' without a lookup.
        Dim guid = System.Guid.NewGuid()
        ' History rows are removed before the plate row, so a rerun leaves no history pointing at
        ' a removed plate.
        Sql002(cs, "DELETE FROM Autohistorie WHERE ah_KentekenGUID IN (SELECT ken_GUID FROM Kenteken WHERE ken_Kenteken = @p0); DELETE FROM Kenteken WHERE ken_Kenteken = @p0", kenteken)
        Sql002(cs, "INSERT INTO Kenteken (ken_GUID, ken_Filiaalnr, ken_Kenteken, ken_Automerk, ken_Autotype, ken_Chasisnr, ken_Tellerstand, ken_DatumAPK, ken_Eigenaar) VALUES (@p0, 0, @p1, 'Volkswagen', 'Golf', 'WVWZZZ1JZXW000001', 120000, @p2, 501)", guid, kenteken, New Date(2027, 3, 31))
        Return guid
    End Function

    ''' <summary>Records the history of a plate: work order 4711, invoice 9001, an owner change, an RDW odometer registration and an own document.</summary>
    Public Shared Function Registreer002(cs As String, ken As Guid) As List(Of String)
        ' Name/value pairs stored with the RDW odometer entry; J002_7 reads them back as the rows
        ' of the linked document's first table.
        Dim velden As New List(Of Prinevia.Generic.PropertyList) From {New Prinevia.Generic.PropertyList("Tellerstand", "121500"), New Prinevia.Generic.PropertyList("Eenheid", "K")}
        ' The calls run in list order, and each result is appended to its label, so the list
        ' reports what every add call returned. The document text is UTF-8, matching how J002_7
        ' decodes it.
        Return New List(Of String) From {
            "werkorder " & EwAutohistorie.addWerkorderLink(cs, ken, 1, 4711, Today.AddDays(-4), 185D, "Grote beurt"),
            "factuur " & EwAutohistorie.addFactuurLink(cs, ken, 1, 9001, Today.AddDays(-3), 223.85D, ""),
            "eigenaar " & EwAutohistorie.addWijzigingEigenaarLink(cs, ken, 501, "Garage De Vries", 502, "J. Jansen", ""),
            "RDW tellerstand " & EwAutohistorie.addRDWTellerstandLink(cs, ken, 121500, "K", Today, "TR-0001", velden, "Tellerstand geregistreerd"),
            "eigen document " & EwAutohistorie.addUpdateEigendocument(cs, Guid.NewGuid(), ken, "keuring.txt", 1, "Keuringsrapport", Text.Encoding.UTF8.GetBytes("Keuring: remmen voor 60% over, banden 5 mm."))}
    End Function

    ''' <summary>J002-8: records vehicle-history entries for plate 12-ABC-3, links an existing document, deletes the work-order entry again and lists what is stored.</summary>
    Public Shared Sub J002_8(args As String())
        Dim cs = Setting("EasyWork"), ken = InsertKenteken002(cs, "12-ABC-3")
        Console.WriteLine("vastgelegd: " & String.Join(", ", Registreer002(cs, ken)))
        ' The highest doc_ID named keuring.txt is taken as the document Registreer002 just stored.
        Dim doc = Row002(cs, "SELECT doc_ID, doc_LinkID FROM Documenten WHERE doc_Bestandsnaam = 'keuring.txt' ORDER BY doc_ID DESC")
        Console.WriteLine("document {0} ook als koppeling: {1}", doc("doc_ID"), EwAutohistorie.addEigendocumentLink(cs, ken, doc("doc_ID"), "Keuringsrapport (kopie)"))
        ' Takes the id of the first history row with ah_Soort 2 for this plate; that row is
        ' deleted next.
        Dim wo As Guid = Row002(cs, "SELECT ah_ID FROM Autohistorie WHERE ah_KentekenGUID = @p0 AND ah_Soort = 2", ken)(0)
        EwAutohistorie.deleteAutohistorieRegel(cs, wo)
        For Each r As DataRow In New ExtDbContext(cs).GetDataTable("SELECT * FROM Autohistorie WHERE ah_KentekenGUID = @p0 ORDER BY ah_Soort, ah_Omschrijving", ken).Rows
            ' A DBNull XML column becomes an empty string, so the cleanup below still runs.
            Dim x = CStr(If(IsDBNull(r("ah_DataXML")), "", r("ah_DataXML")))
            ' Casting the stored number to Regelsoort prints the kind by name next to its number.
            Console.WriteLine("  soort {0,-2} {1,-28} tellerstand {2} (overgenomen {3}) {4}", r("ah_Soort"), CType(CInt(r("ah_Soort")), DboAutohistorieRow.Regelsoort), r("ah_Tellerstand"), r("ah_TellerstandOvergenomen"), r("ah_Omschrijving"))
            ' Drops everything up to the first '>' and removes prefixed namespace declarations, so
            ' "<?xml?><a xmlns:x="u"><b/></a>" prints as "<a><b/></a>"; without any '>', IndexOf
            ' gives -1 and the whole string stays.
            Console.WriteLine("     " & System.Text.RegularExpressions.Regex.Replace(x.Substring(x.IndexOf(">"c) + 1), " xmlns:\w+=""[^""]*""", ""))
        Next
    End Sub

    ''' <summary>J002-7: the history of plate 12-ABC-3: all entries, a search, the linked invoice (with PDF from the job's exporter) and document, and the export as text.</summary>
    Public Shared Sub J002_7(args As String())
        Dim cs = Setting("EasyWork"), ken = InsertKenteken002(cs, "12-ABC-3")
        InsertFactuur002(cs, 9001)
        ' Gives invoice 9001 a seller number, seller name and currency code, which
        ' InsertFactuur002 leaves out.
        Sql002(cs, "UPDATE OrderHistHeader SET ohh_Verkopernr = 7, ohh_Verkopernaam = 'Piet', ohh_ISOCode = 'EUR' WHERE ohh_Faktuurnr = 9001")
        Registreer002(cs, ken)
        ' Branch 1, no search text and no kind filter, for entries within the last year up to
        ' today.
        Dim rows = EwAutohistorie.GetAutoHistorie(cs, 1, ken, Nothing, Nothing, Nothing, Today.AddYears(-1), Today)
        For Each r In rows
            Console.WriteLine("  {0:dd-MM-yyyy} {1,-28} {2,7} {3}", r.Datum, r.SoortCode, r.Tellerstand, r.ItemOmschrijving)
        Next
        ' The same range with search text "remblok", printing only the kinds of the hits; the next
        ' call passes empty text and the array {7, 10} instead.
        Console.WriteLine("zoek 'remblok': " & String.Join(", ", EwAutohistorie.GetAutoHistorie(cs, 1, ken, "remblok", Nothing, Nothing, Today.AddYears(-1), Today).Select(Function(r) r.SoortCode.ToString())))
        Console.WriteLine("zonder eigenaar/RDW: " & String.Join(", ", EwAutohistorie.GetAutoHistorie(cs, 1, ken, "", Nothing, {7, 10}, Today.AddYears(-1), Today).Select(Function(r) r.SoortCode.ToString())))
        Dim exporter As New FactuurExporter002(cs)
        ' getLinkedDocument gets the exporter, and the PDF written next comes from whatever the
        ' exporter then holds; ExportToPdf needs its lines to have been loaded by then.
        Using factuur = EwAutohistorie.getLinkedDocument(cs, rows.First(Function(r) r.SoortCode = DboAutohistorieRow.Regelsoort.Factuur), exporter, Nothing)
            Using ms As New IO.MemoryStream()
                exporter.ExportToPdf(ms)
                ' A PDF starts with the bytes "%PDF-", so the first five bytes show whether a PDF
                ' was written; a second table is counted only when it exists.
                Console.WriteLine("factuur: {0}, regels {1}, subregels {2}, PDF {3} bytes ({4}), achtergrond {5}", factuur.DocumentType, factuur.Data.Tables(0).Rows.Count, If(factuur.Data.Tables.Count > 1, factuur.Data.Tables(1).Rows.Count, 0), ms.Length, Text.Encoding.ASCII.GetString(ms.ToArray(), 0, 5), exporter.Achtergrond)
            End Using
        End Using
        ' Clears the invoice lines before the exporter is passed along for the other documents.
        exporter.CloseDocument()
        ' First throws when no row of that kind is in the list; the bytes are decoded as the UTF-8
        ' text Registreer002 stored.
        Using doc = EwAutohistorie.getLinkedDocument(cs, rows.First(Function(r) r.SoortCode = DboAutohistorieRow.Regelsoort.Eigen_document), exporter, Nothing)
            Console.WriteLine("eigen document: {0}, alleen lezen {1}: {2}", doc.DocumentType, doc.DocumentAlleenLezen, Text.Encoding.UTF8.GetString(doc.Document))
        End Using
        Using rdw = EwAutohistorie.getLinkedDocument(cs, rows.First(Function(r) r.SoortCode = DboAutohistorieRow.Regelsoort.RDW_tellerstand_registratie), exporter, Nothing)
            ' Each row holds a field name and value: the PropertyList pairs from Registreer002.
            Console.WriteLine("RDW antwoordvelden: " & String.Join(", ", rdw.Data.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & "=" & r(1).ToString())))
        End Using
        Console.WriteLine(EwAutohistorie.ExportToText(cs, exporter, ken, rows, Nothing, Nothing))
    End Sub

    ''' <summary>J002-9: plate data of customer 501: looks up 12-ABC-3, adds 34-XYZ-5, sets odometer, chassis, APK date, owner and driver, remaining BPM, plates of the customer and plate lines in past invoices.</summary>
    Public Shared Sub J002_9(args As String())
        Dim cs = Setting("EasyWork"), ctx As New ExtDbContext(cs)
        InsertKenteken002(cs, "12-ABC-3")
        Sql002(cs, "DELETE FROM Kenteken WHERE ken_Kenteken = '34-XYZ-5'")
        Dim art = InsertArtikel002(cs, "BOS-100")
        InsertFactuur002(cs, 9001)
        ' Links the invoice's BOS-100 line to the article's internal number, which the invoice
        ' insert leaves unset.
        Sql002(cs, "UPDATE OrderHistDetail SET ohd_InternArtikelnr = @p0 WHERE ohd_Faktuurnr = 9001 AND ohd_Artikelnr = 'BOS-100'", art)
        ' Age bands in months are 0-12, 12-36 and 36-600, each with its own write-off figures;
        ' 34-XYZ-5 is made 24 months old below, which falls in the middle band.
        Sql002(cs, "DELETE FROM BPMtabel; INSERT INTO BPMtabel (bpmn_ouderdom_vanaf_maanden, bpmn_ouderdom_tot_maanden, bpmn_bpm_afschrijving, bpmn_maand_afschrijving) VALUES (0, 12, 0, 2), (12, 36, 24, 1.5), (36, 600, 60, 0.5)")
        Dim k = DboKentekenRow.GetKenteken(cs, "12-ABC-3")
        Console.WriteLine("GetKenteken 12-ABC-3: {0} {1}, {2} km, chassis {3} (meldcode {4}), logo {5}, eigenaar {6}", k.ken_Automerk, k.ken_Autotype, k.ken_Tellerstand, k.ken_Chasisnr, k.ken_Meldcode, k.ken_CarLogoBrand, DboKentekenRow.GetEigenaar(cs, k.ken_GUID))
        Dim nieuw = DboKentekenRow.AddKenteken(cs, "34-XYZ-5")
        ' Adding the same plate a second time should return the existing row, and comparing the
        ' two GUIDs shows whether it did.
        Console.WriteLine("AddKenteken 34-XYZ-5: nieuw {0}, tweede keer dezelfde {1}", nieuw.ken_GUID <> Guid.Empty, DboKentekenRow.AddKenteken(cs, "34-XYZ-5").ken_GUID = nieuw.ken_GUID)
        DboKentekenRow.SetTellerstand(cs, "12-ABC-3", 125000, "K")
        Console.WriteLine("tellerstand 12-ABC-3: {0}, geregistreerd {1:dd-MM-yyyy}", DboKentekenRow.GetTellerstand(cs, "12-ABC-3"), DboKentekenRow.GetTellerRegistratieDatum(cs, "12-ABC-3"))
        DboKentekenRow.SetChassisnummer(cs, "34-XYZ-5", "WAUZZZ8V5KA106598")
        DboKentekenRow.SetAPKVervalDatum(cs, "34-XYZ-5", New Date(2027, 6, 30), True)
        ' Customer 501 becomes owner and 502 driver of the new plate; the ZoekKentekenBijKlant
        ' calls below use 502 and 503, which has no link here.
        DboKentekenRow.SetEigenaar(cs, nieuw.ken_GUID, 501)
        DboKentekenRow.SetBestuurder(cs, nieuw.ken_GUID, 502)
        ' Brand, first admission and gross BPM are set by SQL, so BerekenRestBPM sees an age of 24
        ' months and a base of 10000.
        Sql002(cs, "UPDATE Kenteken SET ken_Automerk = 'Audi', ken_DatumEersteToelating = @p0, ken_BrutoBPMBedrag = 10000 WHERE ken_Kenteken = '34-XYZ-5'", Today.AddMonths(-24))
        ' Reloaded by GUID, so the printed row includes the setters' changes and the SQL update.
        k = DboKentekenRow.GetKenteken(cs, nieuw.ken_GUID)
        Console.WriteLine("34-XYZ-5: chassis {0}, APK {1:dd-MM-yyyy} (extern {2}), eigenaar {3}, bestuurder {4}, logo {5}, rest-BPM {6:0.00}", DboKentekenRow.GetChassisnummer(cs, "34-XYZ-5"), k.ken_DatumAPK, k.ken_DatumAPKExtern, DboKentekenRow.GetEigenaar(cs, k.ken_GUID), DboKentekenRow.GetBestuurder(cs, k.ken_GUID), k.ken_CarLogoBrand, k.BerekenRestBPM(cs, Today))
        Console.WriteLine("kentekens van klant 501: " & String.Join(", ", New EwKentekenManager(ctx).GetKentekensVoorKlant(501)))
        Dim z = DboKentekenRow.ZoekKentekenBijKlant(cs, 502, "34-XYZ-5")
        Console.WriteLine("ZoekKentekenBijKlant 502 / 34-XYZ-5: gevonden {0}, bij klant {1}; 503: {2}", z.KentekenGevonden, z.MatchGevonden, DboKentekenRow.ZoekKentekenBijKlant(cs, 503, "34-XYZ-5").MatchGevonden)
        ' History for plate 12-ABC-3 with 0 as the branch argument; each row of Orderregels holds
        ' both invoice-line and invoice-header columns.
        Dim hist As New EwKentekenHistorie(New EwContext(cs, False, 1), 0, "12-ABC-3")
        For Each r As DataRow In hist.Orderregels.Rows
            ' CDec with 0.## prints quantity 1 as 1 and 4 as 4.
            Console.WriteLine("  factuur {0} van {1:dd-MM-yyyy} bij {2} km: {3} {4} x {5:0.00}", r("ohd_Faktuurnr"), r("ohh_Faktuurdatum"), r("ohh_Kilometerstand"), r("ohd_Artikelnr"), CDec(r("ohd_Aantal")).ToString("0.##"), r("ohd_Nettoprijs"))
        Next
    End Sub

    ''' <summary>J002-10: tyre lists from the own tyre table, tyre data read from article numbers by mask, and a search through the tyre service (SOAP and HTTP POST) at ServicesUrl.</summary>
    Public Shared Sub J002_10(args As String())
        ' The tyre service is reached at BandenInterface.asmx under ServicesUrl.
        Dim cs = Setting("EasyWork"), url = Setting("ServicesUrl") & "/BandenInterface.asmx"
        ' All tyre tables are emptied, so the lists and lookups below see only these rows.
        Sql002(cs, "DELETE FROM Banden; DELETE FROM BandenMasks; DELETE FROM BandenCategorie; DELETE FROM BandenCategorieKeywords; DELETE FROM BandenFabrikanten")
        ' Two tyres share size 205/55 R16 but differ in speed code and category; one row has an
        ' empty category.
        Sql002(cs, "INSERT INTO Banden (bndn_InternArtikelnr, bndn_Breedte, bndn_Verhouding, bndn_Diameter, bndn_Snelheidsaanduiding, bndn_Fabrikant, bndn_Categorie) VALUES (901, 205, 55, 16, 'V', 'MICHELIN', 'Zomer'), (902, 195, 65, 15, 'T', 'PIRELLI', 'Winter'), (903, 205, 55, 16, 'H', 'MICHELIN', 'Winter'), (904, 95, 80, 14, 'Q', 'VREDESTEIN', '')")
        ' Two masks for reading article numbers; GetBandFromArtikel reports which one it used.
        Sql002(cs, "INSERT INTO BandenMasks (bmsk_ID, bmsk_Mask) VALUES (1, 'B&@@@##$$%'), (2, '&@@@##$$')")
        ' Category 1 is the default; category 2 has an article prefix and a marking; category 3
        ' has only a marking.
        Sql002(cs, "INSERT INTO BandenCategorie (bcat_ID, bcat_Omschrijving, bcat_Default, bcat_ArtikelnrStartsWith, bcat_Aanduidingen) VALUES (1, 'Zomer', 1, '', ''), (2, 'Winter', 0, 'BW', 'M+S'), (3, 'Bestel', 0, '', 'C')")
        ' Both keywords point to category 2.
        Sql002(cs, "INSERT INTO BandenCategorieKeywords (bckw_ID, bckw_Keyword, bckw_Categorie) VALUES (1, 'ALPIN', 2), (2, 'SNOW', 2)")
        ' Only manufacturer code V has a fixed category, 3; the other codes carry -1.
        Sql002(cs, "INSERT INTO BandenFabrikanten (bfabr_FabrikantCode, bfabr_Fabrikant, bfabr_VasteCategorie) VALUES ('M', 'MICHELIN', -1), ('P', 'PIRELLI', -1), ('V', 'VREDESTEIN', 3)")
        Dim db As New EwBanden(cs)
        Console.WriteLine("eigen tabel: breedtes {0}; verhoudingen {1}; diameters {2}; snelheden {3}; fabrikanten {4}; categorieen {5}", String.Join(",", db.GetAlleBreedtes()), String.Join(",", db.GetAlleVerhoudingen()), String.Join(",", db.GetAlleDiameters()), String.Join(",", db.GetAlleSnelheidsaanduidingen()), String.Join(",", db.GetAlleFabrikanten()), String.Join(",", db.GetAlleCategorien()))
        Dim man As New EwBandenManager(cs)
        ' Article number and description pairs; the two 205/55 R16 articles differ only in their
        ' last letter and description, and one description contains a category keyword.
        For Each a In {("BM2055516V", "ENERGY SAVER 205/55R16 91V"), ("BM2055516H", "ALPIN 6 205/55 R16 91H"), ("P1956515", "CINTURATO 195/65 R15 91T"), ("V1956515", "COMTRAC 195/65 R15 98/96T")}
            Dim b = man.GetBandFromArtikel(a.Item1, a.Item2)
            Console.WriteLine("  {0,-11} -> {1}/{2} R{3} {4}, fabrikant {5}, categorie {6}, mask {7}", a.Item1, b.Breedte, b.Verhouding, b.Diameter, b.Snelheidsaanduiding, b.Fabrikant, b.Categorie, b.Mask)
        Next
        ' The service-backed constructor takes credentials and the URL; the initializer sets the
        ' 205/55 R16 size filter that GetBanden uses.
        Dim ws As New EwBanden(17, "banden-geheim", "garage", "welkom", url) With {.Breedte = 205, .Verhouding = 55, .Diameter = 16}
        Console.WriteLine("dienst: fabrikanten {0}; categorieen {1}", String.Join(",", ws.GetAlleFabrikanten()), String.Join(",", ws.GetAlleCategorien()))
        Dim dt = ws.GetBanden()
        Console.WriteLine("GetBanden 205/55 R16: {0}", dt.Rows.Count)
        For Each r As DataRow In dt.Rows
            Console.WriteLine("  {0,-11} {1,-30} bruto {2,7} netto {3,7} voorraad {4}", r("Artikelnr"), r("Omschrijving"), r("Verkoopprijs"), r("NettoPrijs"), r("Voorraad"))
        Next
        ' Narrows the object query to tyres in stock, a request for 4 tyres and one manufacturer.
        ws.AlleenBandenMetVoorraad = True
        ws.BandenAantalAanvraag = 4
        ws.Fabrikant = "MICHELIN"
        For Each b In ws.GetBandenAsObjects()
            Console.WriteLine("GetBandenAsObjects (MICHELIN, 4 op voorraad): {0} {1} netto {2:0.00}, {3}, label {4}/{5}/{6} dB", b.Artikelnummer, b.Omschrijving, b.NettoPrijs, b.CategorieTekst, b.FuelEfficiencyClass, b.WetGripClass, b.RollNoiseValue)
        Next
    End Sub

End Class
