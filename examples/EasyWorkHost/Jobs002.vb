' Jobs J002-2 … J002-10 of part 002 PrineviaEasyWorkCore (library; the outside program passes the connection string). Each job puts in its own rows.
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.QuickORM

Partial Public Class HostJobs

    Private Shared Sub Sql002(cs As String, sql As String, ParamArray values As Object())
        Call New ExtDbContext(cs).ExecuteNonQuery(sql, values)
    End Sub

    Private Shared Function Row002(cs As String, sql As String, ParamArray values As Object()) As DataRow
        Return New ExtDbContext(cs).GetFirstDataRow(sql, values)
    End Function

    ''' <summary>An article (group 12, POP code BOS, price 100.00) with stock data in branch 1; returns its internal number.</summary>
    Public Shared Function InsertArtikel002(cs As String, artikelnr As String) As Integer
        Sql002(cs, "DELETE FROM ArtikelVrrdGeg WHERE avr_InternArtikelnr IN (SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = @p0)", artikelnr)
        Sql002(cs, "DELETE FROM ArtikelStam WHERE art_Artikelnr = @p0", artikelnr)
        Sql002(cs, "INSERT INTO ArtikelStam (art_Artikelnr, art_Omschrijving, art_Artikelgroep, art_Kourantheidskode, art_Verkoopprijs, art_Prijseenheid, art_GUID) VALUES (@p0, 'Remblokset voor', 12, 'BOS', 100, 1, @p1)", artikelnr, Guid.NewGuid())
        Dim intern As Integer = Row002(cs, "SELECT art_InternArtikelnr FROM ArtikelStam WHERE art_Artikelnr = @p0", artikelnr)(0)
        Sql002(cs, "INSERT INTO ArtikelVrrdGeg (avr_InternArtikelnr, avr_Filiaalnr, avr_GemiddeldeInkoopPrijs) VALUES (@p0, 1, 40)", intern)
        Return intern
    End Function

    ''' <summary>J002-2: sales price of article BOS-100 (gross 100.00) for customer 501 (kind 3) by quantity, for a walk-in of kind 4, and on an internal order.</summary>
    Public Shared Sub J002_2(args As String())
        Dim cs = Setting("EasyWork")
        Dim art = InsertArtikel002(cs, "BOS-100")
        Sql002(cs, "DELETE FROM ATPFin; INSERT INTO ATPFin (fin_Key, fin_IntBasisprijs, fin_IntOpslagPerc) VALUES (1, 1, 20)")
        Sql002(cs, "DELETE FROM KortVerkKond; DELETE FROM KortVerkStaffel; DELETE FROM KortVerkActie")
        ' Customer 501: 15 % on group 12 for POP codes starting with BO; from 10 pieces a fixed price of 80.00. Kind 4: 25 % campaign on group 12.
        Sql002(cs, "INSERT INTO KortVerkKond (vkk_Klantnr, vkk_Klantsoort, vkk_Artikelgroep, vkk_InternArtikelnr, vkk_Popcode, vkk_IsKorting, vkk_PrijsOfKorting) VALUES (501, 0, 12, 0, 'BO', 1, 15)")
        Sql002(cs, "INSERT INTO KortVerkStaffel (vkks_InternArtikelnr, vkks_Klantnr, vkks_Aantal, vkks_DatumVan, vkks_DatumTot, vkks_IsKorting, vkks_PrijsOfKorting) VALUES (@p0, 501, 10, @p1, @p2, 0, 80)", art, Today.AddDays(-7), Today.AddDays(30))
        Sql002(cs, "INSERT INTO KortVerkActie (vkka_InternArtikelnr, vkka_Artikelgroep, vkka_Klantsoort, vkka_DatumVan, vkka_DatumTot, vkka_IsKorting, vkka_PrijsOfKorting) VALUES (0, 12, 4, @p0, @p1, 1, 25)", Today.AddDays(-1), Today.AddDays(14))
        For Each c In {(501, 3, 1, EwSoortOrder.WebShop), (501, 3, 10, EwSoortOrder.WebShop), (0, 4, 1, EwSoortOrder.WebShop), (0, 0, 1, EwSoortOrder.Intern), (777, 5, 1, EwSoortOrder.WebShop)}
            Dim k = EwKorting.GetKorting(cs, c.Item2, c.Item1, art, 12, "BOS", 100, c.Item3, c.Item4, 1, 1, 1)
            Console.WriteLine("klant {0} soort {1} aantal {2} {3}: {4} {5}% {6} netto {7:0.00}", c.Item1, c.Item2, c.Item3, c.Item4, k.Kortingscode, k.KortingsPercentage, If(k.IsKorting, "korting", "prijs"), k.BerekendeNettoPrijs)
        Next
        Console.WriteLine("verkoopcondities klant 501: {0}, staffelprijzen: {1}", DboKortVerkKond.GetByKlantnr(cs, 501).Rows.Count, DboKortVerkStaffel.GetByKlantnr(cs, 501).Rows.Count)
    End Sub

    ''' <summary>Invoice of branch 1 for customer 501: a brake set, a composite line (two sub-lines) and a text line linked to it.</summary>
    Public Shared Sub InsertFactuur002(cs As String, factuurnr As Integer)
        Sql002(cs, "DELETE FROM OrderHistDetailSub WHERE ohds_Faktuurnr = @p0", factuurnr)
        Sql002(cs, "DELETE FROM OrderHistDetail WHERE ohd_Filiaalnr = 1 AND ohd_Faktuurnr = @p0", factuurnr)
        Sql002(cs, "DELETE FROM OrderHistHeader WHERE ohh_Filiaalnr = 1 AND ohh_Faktuurnr = @p0", factuurnr)
        Sql002(cs, "INSERT INTO OrderHistHeader (ohh_Filiaalnr, ohh_Faktuurnr, ohh_Ordernr, ohh_Klantnr, ohh_Naam, ohh_Adres, ohh_Nr, ohh_Postcode, ohh_Plaats, ohh_Kenteken, ohh_Kilometerstand, ohh_Faktuurdatum, ohh_TotaalbedragExclBtw, ohh_Totaalfaktuur, ohh_Soort, ohh_Passant) " &
               "VALUES (1, @p0, 4711, 501, 'Garage De Vries', 'Dorpsstraat', '1', '1234 AB', 'Ergens', '12-ABC-3', 120000, @p1, 185.00, 223.85, 1, 0)", factuurnr, Today.AddDays(-3))
        Dim samengesteld = Guid.NewGuid()
        For Each r In {(1, "A", "BOS-100", "Remblokset voor", 1D, 85D, Guid.NewGuid(), Guid.Empty), (2, "S", "", "Grote beurt", 1D, 100D, samengesteld, Guid.Empty), (3, "T", "", "Inclusief milieutoeslag", 0D, 0D, Guid.NewGuid(), samengesteld)}
            Sql002(cs, "INSERT INTO OrderHistDetail (ohd_Filiaalnr, ohd_Faktuurnr, ohd_Ordernr, ohd_Regelnr, ohd_Regelsoort, ohd_Artikelnr, ohd_Omschrijving, ohd_Aantal, ohd_AantalOorspronkelijk, ohd_AantalTeLeveren, ohd_Brutoprijs, ohd_Nettoprijs, ohd_RegelTotaal, ohd_RegelTotaalInclBTW, ohd_Btwcode, ohd_ArtikelGroep, ohd_UniqueID, ohd_LinkID, ohd_Printen) " &
                   "VALUES (1, @p0, 4711, @p1, @p2, @p3, @p4, @p5, @p5, @p5, @p6, @p6, @p7, @p8, 2, 12, @p9, @p10, 1)", factuurnr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item5 * r.Item6, r.Item5 * r.Item6 * 1.21D, r.Item7, r.Item8)
        Next
        For Each r In {(1, "OLIE-5W30", "Motorolie 5W30", 4D, 15D), (2, "OF-1234", "Oliefilter", 1D, 40D)}
            Sql002(cs, "INSERT INTO OrderHistDetailSub (ohds_ID, ohds_OrderDetailID, ohds_Filiaalnr, ohds_Ordernr, ohds_Faktuurnr, ohds_Regelnr, ohds_Regelsoort, ohds_Artikelnr, ohds_Omschrijving, ohds_Aantal, ohds_Brutoprijs, ohds_Nettoprijs, ohds_RegelTotaal, ohds_Printen) " &
                   "VALUES (@p0, @p1, 1, 4711, @p2, @p3, 'A', @p4, @p5, @p6, @p7, @p7, @p8, 1)", Guid.NewGuid(), samengesteld, factuurnr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item4 * r.Item5)
        Next
    End Sub

    Private Shared Sub PrintOrder002(cs As String, filiaalnr As Integer, ordernr As Integer)
        Dim ctx As New ExtDbContext(cs)
        Dim h = ctx.GetFirstDataRow("SELECT * FROM OrderHeader WHERE oh_Filiaalnr = @p0 AND oh_Ordernr = @p1", filiaalnr, ordernr)
        If h IsNot Nothing Then Console.WriteLine("order {0}/{1}: klant {2} {3}, status {4}, totaal excl. btw {5:0.00}", filiaalnr, ordernr, h("oh_Klantnr"), h("oh_Naam"), h("oh_Status"), h("oh_TotaalbedragExclBtw"))
        Dim lines = ctx.GetDataTable("SELECT * FROM OrderDetail WHERE od_Filiaalnr = @p0 AND od_Ordernr = @p1 ORDER BY od_Regelnr", filiaalnr, ordernr)
        Dim subs = ctx.GetDataTable("SELECT * FROM OrderDetailSub WHERE ods_Filiaalnr = @p0 AND ods_Ordernr = @p1 ORDER BY ods_Regelnr", filiaalnr, ordernr)
        For Each l As DataRow In lines.Rows
            Dim link = lines.Rows.Cast(Of DataRow).FirstOrDefault(Function(x) Not IsDBNull(l("od_LinkID")) AndAlso Not Guid.Empty.Equals(l("od_LinkID")) AndAlso x("od_UniqueID").Equals(l("od_LinkID")))
            Console.WriteLine("  {0} {1} {2,-10} {3,-28} {4,6:0.##} x {5,7:0.00} = {6,8:0.00}{7}", l("od_Regelnr"), l("od_Regelsoort"), l("od_Artikelnr"), l("od_Omschrijving"), l("od_Aantal"), l("od_Nettoprijs"), l("od_RegelTotaal"), If(link Is Nothing, "", " (bij regel " & link("od_Regelnr").ToString() & ")"))
            For Each sr In subs.Rows.Cast(Of DataRow).Where(Function(x) x("ods_OrderDetailID").Equals(l("od_UniqueID")))
                Console.WriteLine("      - {0} {1,-10} {2,-24} {3,6:0.##} x {4,7:0.00} = {5,8:0.00}", sr("ods_Regelnr"), sr("ods_Artikelnr"), sr("ods_Omschrijving"), sr("ods_Aantal"), sr("ods_Nettoprijs"), sr("ods_RegelTotaal"))
            Next
        Next
    End Sub

    ''' <summary>J002-3 [factuurnr]: credits invoice 9001 of branch 1 as a new work order (number from the sequence) and prints that order.</summary>
    Public Shared Sub J002_3(args As String())
        Dim cs = Setting("EasyWork"), factuurnr = CInt(Arg(args, 0, "9001"))
        InsertFactuur002(cs, factuurnr)
        Dim id As EwOrderId
        Using s = New Prinevia.Common.Data.SqlSessionFactory(cs).OpenSession()
            id = New EwCrediteren(s).MaakWerkorder(1, factuurnr)
        End Using
        Console.WriteLine("creditorder: " & id.ToString())
        PrintOrder002(cs, id.Filiaalnr, id.Ordernr)
    End Sub

    ''' <summary>A work order of branch 1 for customer 501 with four article lines and a text line.</summary>
    Public Shared Sub InsertWerkorder002(cs As String, ordernr As Integer)
        Sql002(cs, "DELETE FROM OrderDetailSub WHERE ods_Filiaalnr = 1 AND ods_Ordernr = @p0", ordernr)
        Sql002(cs, "DELETE FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0", ordernr)
        Sql002(cs, "DELETE FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = @p0", ordernr)
        Sql002(cs, "INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_Naam, oh_Kenteken, oh_Status) VALUES (1, @p0, 501, 'Garage De Vries', '12-ABC-3', 10)", ordernr)
        For Each r In {(1, "A", "BOS-100", "Remblokset voor", 1D, 85D), (2, "A", "OLIE-5W30", "Motorolie 5W30", 4D, 15D), (3, "A", "OF-1234", "Oliefilter", 1D, 40D), (4, "A", "WB-600", "Ruitenwisser", 2D, 12.5D), (5, "T", "", "Klant wacht", 0D, 0D)}
            Sql002(cs, "INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_Regelsoort, od_Artikelnr, od_Omschrijving, od_Aantal, od_Brutoprijs, od_Nettoprijs, od_RegelTotaal, od_Btwcode, od_UniqueID, od_LinkID, od_Printen) " &
                   "VALUES (1, @p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, @p6, @p7, 2, @p8, @p9, 1)", ordernr, r.Item1, r.Item2, r.Item3, r.Item4, r.Item5, r.Item6, r.Item5 * r.Item6, Guid.NewGuid(), Guid.Empty)
        Next
    End Sub

    Private Shared Function RegelId002(cs As String, ordernr As Integer, artikelnr As String) As Guid
        Return Row002(cs, "SELECT od_UniqueID FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0 AND od_Artikelnr = @p1", ordernr, artikelnr)(0)
    End Function

    Private Shared Function SoortRegel002(cs As String, ordernr As Integer, soort As String) As Guid
        Return Row002(cs, "SELECT od_UniqueID FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = @p0 AND od_Regelsoort = @p1 ORDER BY od_Regelnr DESC", ordernr, soort)(0)
    End Function

    ''' <summary>J002-4: on work order 4801: merges oil and filter into a composite line and splits it again, merges them once more and deletes the composite with its sub-lines,
    ''' copies the lines of invoice 9001 in at line 2, stores its composite line as a composite article and places that in work order 4802.</summary>
    Public Shared Sub J002_4(args As String())
        Dim cs = Setting("EasyWork"), ctx As New EwContext(cs, False, 1)
        InsertWerkorder002(cs, 4801)
        InsertWerkorder002(cs, 4802)
        Sql002(cs, "DELETE FROM OrderDetail WHERE od_Filiaalnr = 1 AND od_Ordernr = 4802 AND od_Regelnr > 1")
        InsertFactuur002(cs, 9001)
        Dim order As New EwOrder(ctx, 4801)
        Dim samen = order.VoegRegelsSamen(New List(Of Guid) From {RegelId002(cs, 4801, "OLIE-5W30"), RegelId002(cs, 4801, "OF-1234")})
        Console.WriteLine("VoegRegelsSamen (olie, filter): {0}", samen <> Guid.Empty)
        PrintOrder002(cs, 1, 4801)
        Console.WriteLine("Terugzetten: {0}", New EwOrderDetail(ctx, samen).Terugzetten())
        PrintOrder002(cs, 1, 4801)
        samen = order.VoegRegelsSamen(New List(Of Guid) From {RegelId002(cs, 4801, "OLIE-5W30"), RegelId002(cs, 4801, "OF-1234")}, 1)
        Console.WriteLine("VoegRegelsSamen, VerwijderMetSubRegels: {0}", New EwOrderDetail(ctx, samen).VerwijderMetSubRegels())
        PrintOrder002(cs, 1, 4801)
        Dim regels = New ExtDbContext(cs).GetDataTable("SELECT * FROM OrderHistDetail WHERE ohd_Filiaalnr = 1 AND ohd_Faktuurnr = 9001 ORDER BY ohd_Regelnr").Rows.Cast(Of DataRow).Select(Function(r) New DboOrderHistDetailRow(r)).ToList()
        Console.WriteLine("VoegToeAanOrder (factuur 9001, op regel 2): {0}", EwWerkorderFuncties.VoegToeAanOrder(ctx, 4801, regels, 2))
        PrintOrder002(cs, 1, 4801)
        Dim sa = EwSamengesteldArtikel.CreateFromOrderRegel(ctx, SoortRegel002(cs, 4801, "S"), "Grote beurt")
        EwSamengesteldArtikel.PlaatsInOrder(cs, 1, 4802, sa.ID.Value)
        Console.WriteLine("samengesteld artikel {0} in order 4802 geplaatst", Row002(cs, "SELECT sga_naam FROM SamengesteldArtikel WHERE sga_id = @p0", sa.ID.Value)(0))
        PrintOrder002(cs, 1, 4802)
    End Sub

End Class
