' Jobs of part 024 PrineviaEasyWorkBusiness (C# services). The host builds the NHibernate session factory as a caller would, with the 024 mappings.
Imports NHibernate
Imports NHibernate.Cfg
Imports NHibernate.Dialect
Imports NHibernate.Driver
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Business.Core
Imports Prinevia.EasyWork.Business.Functions
Imports Prinevia.EasyWork.Business.Mappings
Imports Prinevia.EasyWork.Business.Models
Imports Prinevia.EasyWork.Business.Services

Partial Public Class HostJobs

    ''' <summary>
    ''' Builds a new NHibernate session factory on every call, for SQL Server through the SqlClient
    ''' driver, with the connection string from the "EasyWork" setting and the entity mappings that
    ''' EntityMappings.Create returns. Jobs that need several services share one result (sf) rather
    ''' than calling this twice.
    ''' </summary>
    Private Shared Function Nh024() As ISessionFactory
        Dim cfg As New Configuration()
        cfg.DataBaseIntegration(Sub(db)
                                    db.Dialect(Of MsSql2008Dialect)()
                                    db.Driver(Of SqlClientDriver)()
                                    db.ConnectionString = Setting("EasyWork")
                                    ' Hbm2DDLKeyWords.None turns off NHibernate's reserved-word
                                    ' import, so building the factory does not read keywords from
                                    ' the database and does not quote mapped names automatically.
                                    db.KeywordsAutoImport = Hbm2DDLKeyWords.None
                                End Sub)
        ' Mappings must be added before BuildSessionFactory, because the factory is fixed once it
        ' is built.
        cfg.AddMapping(EntityMappings.Create())
        Return cfg.BuildSessionFactory()
    End Function

    Private Shared Sub Sql024(sql As String, ParamArray values As Object())
        Using s = New SqlSessionFactory(Setting("EasyWork")).OpenSession()
            s.ExecuteNonQuery(sql, values)
        End Using
    End Sub

    Private Shared Function Adres024(a As RelAdres) As String
        ' Formats an address for the console, for example type 2 with the default flag as "soort 2
        ' (standaard): name street 7 city". TrimEnd drops the trailing space that is left when the
        ' last fields are empty.
        Return String.Format("soort {0}{1}: {2} {3} {4} {5}", a.adr_SoortAdres, If(a.adr_Standaard = 1, " (standaard)", ""), a.adr_Naam, a.adr_Adres, a.adr_Nr, a.adr_Plaats).TrimEnd()
    End Function

    Private Shared Sub User024()
        ' Deleting before inserting makes the job rerunnable without a duplicate user id 7.
        Sql024("DELETE FROM OptieGebruikers WHERE gebr_UserId = @p0", 7)
        ' The password is stored in the form UserFactory.CodeerHan produces, so CheckPassword is
        ' tested against stored data written the same way. Allowed branches are comma-separated
        ' text, and the start branch is 2.
        Sql024("INSERT INTO OptieGebruikers (gebr_UserId, gebr_Naam, gebr_Password, gebr_OpstartFiliaal, gebr_ToegestaneFilialen, gebr_ToonPopupBijAwijkendFiliaal) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
               7, "Piet", UserFactory.CodeerHan("geheim"), 2, "1,2,3", True)
    End Sub

    ''' <summary>J024-1 [name] [password]: log a user in (user Piet, password "geheim", is put in first).</summary>
    Public Shared Sub J024_1(args As String())
        ' Arg falls back to the given default when the argument at that position is not supplied.
        Dim name = Arg(args, 0, "Piet"), password = Arg(args, 1, "geheim")
        ' Reseeds the user so that the lookup below finds it.
        User024()
        Dim uf As New UserFactory(New SqlSessionFactory(Setting("EasyWork")))
        ' The user properties are printed only after CheckNaam succeeds, because they are read
        ' from the factory after that call.
        If uf.CheckNaam(name) Then
            Console.WriteLine("user {0}: id {1}, start branch {2}, branches {3}, popup {4}", uf.Name, uf.UserId, uf.OpstartFiliaal, String.Join(",", uf.ToegestaneFilialen), uf.ToonPopupBijAwijkendFiliaal)
            ' The arguments are evaluated left to right, so the correct password is checked first,
            ' then the wrong one, "fout".
            Console.WriteLine("CheckPassword({0}) = {1}; CheckPassword(fout) = {2}; SuperUser = {3}", password, uf.CheckPassword(password), uf.CheckPassword("fout"), uf.SuperUser)
        Else
            Console.WriteLine("CheckNaam({0}) = False", name)
        End If
        ' GetUser is called with a name that was never inserted. Any exception it raises is
        ' printed rather than ending the job.
        Try
            uf.GetUser("Onbekend")
        Catch ex As Exception
            Console.WriteLine("GetUser(Onbekend): " & ex.Message)
        End Try
    End Sub

    ''' <summary>J024-2: option settings of user Piet (id 7, branch 2): write, overwrite, typed values, per device, general vs own.</summary>
    Public Shared Sub J024_2(args As String())
        User024()
        Sql024("DELETE FROM OptieSettings WHERE os_UserID IN (0, 7)")
        Dim uf As New UserFactory(New SqlSessionFactory(Setting("EasyWork")))
        ' Loads the user before Settings is read, so the settings are bound to this user.
        uf.GetUser("Piet")
        Dim st = uf.Settings
        ' The arguments are evaluated in order, so the first SetSetting meets no row, the second
        ' meets the row the first wrote, and GetSetting reads after both. The printed kinds show
        ' insert versus overwrite.
        Console.WriteLine("SetSetting(Printer, Balie) = {0}; again (Werkplaats) = {1}; GetSetting(Printer) = {2}", st.SetSetting("Printer", "Balie"), st.SetSetting("Printer", "Werkplaats"), st.GetSetting("Printer"))
        st.SetSettingInt("Kopieen", 3) : st.SetSettingBoolean("Voorbeeld", True) : st.SetSettingDecimal("Marge", 12.5D)
        ' "Onbekend" is never written, so its result shows the fallback path with the default of
        ' 5.
        Console.WriteLine("Kopieen = {0}; Voorbeeld = {1}; Marge = {2}; Onbekend (default 5) = {3}", st.GetSettingInt("Kopieen", 1), st.GetSettingBoolean("Voorbeeld", False), st.GetSettingDecimal("Marge", 0D), st.GetSettingInt("Onbekend", 5))
        st.SetSettingByDevice("KASSA1", "Lade", "open")
        ' If(x, "(none)") prints "(none)" when no value exists for the device KASSA2.
        Console.WriteLine("Lade on KASSA1 = {0}; on KASSA2 = {1}", st.GetSettingByDevice("KASSA1", "Lade"), If(st.GetSettingByDevice("KASSA2", "Lade"), "(none)"))
        ' Writes with user 0, branch 0 and an empty device, which is the form of the general value
        ' that the next line compares with the user's own value.
        st.SetSetting(0, 0, "", "Btw", "21")
        ' The general "Btw" is read first. Then the user's own "9" is written, and it is read back
        ' only when SetSetting reports Inserted; otherwise "?" is printed.
        Console.WriteLine("general Btw = {0}; after Piet's own value: {1}", st.GetSetting("Btw"), If(st.SetSetting("Btw", "9") = SettingsSetKind.Inserted, st.GetSetting("Btw"), "?"))
        Console.WriteLine("SetSetting(Nothing) = {0}", st.SetSetting(Nothing, "x"))
    End Sub

    ''' <summary>J024-3: article with group defaults and stock rows per branch, purchase data, save, refused delete, delete.</summary>
    Public Shared Sub J024_3(args As String())
        Sql024("DELETE FROM Bdrnaam") : Sql024("DELETE FROM ArtikelgroepStam WHERE artg_Artikelgroep = 5") : Sql024("DELETE FROM ArtikelStandaard WHERE arts_Artikelgroep = 5")
        ' One multi-row INSERT reuses @p0 for the company name in both rows.
        Sql024("INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Bedrijfsnaam, bdr_Filiaalnaam) VALUES (1, @p0, @p1), (2, @p0, @p2)", "Garage De Vries", "Utrecht", "Zeist")
        Sql024("INSERT INTO ArtikelgroepStam (artg_Artikelgroep, artg_Omschrijving, artg_Merk) VALUES (5, @p0, @p1)", "Motorolie", "Castrol")
        ' Defaults for group 5: VAT code 2, units, active flag and origin. The next lines print
        ' the article's fields to compare against these.
        Sql024("INSERT INTO ArtikelStandaard (arts_Artikelgroep, arts_BTWCode, arts_Verpakkingseenheid, arts_Verkoopeenheid, arts_Actief, arts_Herkomst_Artikel) VALUES (5, 2, @p0, 1, 1, @p1)", "liter", "NL")
        ' ArtikelService receives both the NHibernate factory and a plain SQL session factory.
        Dim sf = Nh024(), svc As New ArtikelService(sf, New SqlSessionFactory(Setting("EasyWork")))
        Dim art = svc.CreateArtikel(5)
        Dim id = art.art_InternArtikelnr
        Console.WriteLine("CreateArtikel(5): {0}, group {1} ({2}), unit {3}, VAT code {4}, origin {5}; stock rows branch 1/2: {6}/{7}", id, art.art_Artikelgroep, svc.GetArtikelgroep(5).artg_Omschrijving,
                          art.art_Verpakkingseenheid, art.art_BTWCode, art.art_Herkomst_Artikel, svc.GetArtikelVoorraad(1, id) IsNot Nothing, svc.GetArtikelVoorraad(2, id) IsNot Nothing)
        art.art_Artikelnr = "5W30-1L" : art.art_Omschrijving = "Motorolie 5W-30 1 liter" : art.art_Verkoopprijs = 14.95D
        ' A real supplier is created so that the purchase row below refers to an existing supplier
        ' number.
        Dim levnr = New LeverancierService(sf).CreateLeverancier()
        svc.CreateArtikelInkoop(id, levnr, "CA-5W30", 5)
        ' Both rows are fetched so they can be changed and passed to SaveArtikelgegevens together
        ' with the article.
        Dim voorraad = svc.GetArtikelVoorraad(1, id), inkoop = svc.GetArtikelInkoop(id, levnr)
        voorraad.avr_Minimaal = 6 : voorraad.avr_Maximaal = 24 : voorraad.avr_PickingLocatieArtikel = "A-12"
        inkoop.arti_InkoopPrijs = 7.4D
        svc.SaveArtikelgegevens(art, Nothing, voorraad, inkoop)
        Dim back = svc.GetArtikel("5W30-1L"), vb = svc.GetArtikelVoorraad(1, id)
        Console.WriteLine("GetArtikel(5W30-1L): {0} {1} {2:0.00}; stock branch 1 min {3:0} max {4:0} at {5}; purchase from {6} ({7}) at {8:0.00}", back.art_InternArtikelnr, back.art_Omschrijving, back.art_Verkoopprijs,
                          vb.avr_Minimaal, vb.avr_Maximaal, vb.avr_PickingLocatieArtikel, levnr, String.Join(",", svc.GetArtikelInkoopLeveranciers(id).Values), svc.GetArtikelInkoop(id, levnr).arti_InkoopPrijs)
        ' Id 0 stands for a new article, so the first call checks whether the number would clash.
        ' The second passes the article's own id for the same number and group.
        Console.WriteLine("IsArtikelArtikelgroepUniek(new, 5W30-1L, 5) = {0}; (itself) = {1}", svc.IsArtikelArtikelgroepUniek(0, "5W30-1L", 5), svc.IsArtikelArtikelgroepUniek(id, "5W30-1L", 5))
        ' A derived order number keeps this row apart from other orders; internal number 12 would
        ' give order 90012. The row makes the article referenced by an order line.
        Sql024("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternArtikelnr) VALUES (1, @p0, 1, @p1)", 90000 + id, id)
        ' The delete is attempted while the order line exists. Its exception message is printed,
        ' with trailing whitespace trimmed.
        Try
            svc.DeleteArtikel(id)
        Catch ex As Exception
            Console.WriteLine("DeleteArtikel while an order line refers to it: " & ex.Message.TrimEnd())
        End Try
        ' Removing the referencing line lets the second DeleteArtikel go through.
        Sql024("DELETE FROM OrderDetail WHERE od_InternArtikelnr = @p0", id)
        svc.DeleteArtikel(id)
        Console.WriteLine("after the order line is gone: DeleteArtikel done; GetArtikel({0}) is Nothing: {1}; stock rows left: {2}", id, svc.GetArtikel(id) Is Nothing, svc.GetArtikelVoorraad(1, id) IsNot Nothing)
    End Sub

    ''' <summary>J024-4: customer with defaults from AVastGeg, save name and addresses, refused delete (plate), delete.</summary>
    Public Shared Sub J024_4(args As String())
        ' AVastGeg is cleared and refilled with a single row (key 1), so the customer defaults
        ' printed below come only from these values.
        Sql024("DELETE FROM AVastGeg")
        Sql024("INSERT INTO AVastGeg (cfg_Key, cfg_KlantKrediettermijn, cfg_KlantKredietBepPerc, cfg_KlantKredietBepDagen, cfg_KlantBetalingsKortPerc, cfg_KlantBetalingsKortDagen) VALUES (1, 30, 2, 8, 1.5, 14)")
        Dim svc As New KlantService(Nh024())
        ' CreateKlant returns the new customer number, which is reloaded through GetKlant to read
        ' the stored defaults.
        Dim klantnr = svc.CreateKlant(0), klant = svc.GetKlant(klantnr)
        Console.WriteLine("CreateKlant(0) = {0}: relation {1}, currency {2}, credit {3} days, {4}% in {5} days, discount {6}% in {7} days, active {8}", klantnr, klant.kla_Relatienr, klant.kla_ValutaIsocode,
                          klant.kla_Krediettermijn, klant.kla_KredietBeperkingPercentage, klant.kla_KredietBeperkingDagen, klant.kla_BetalingskortingPercentage, klant.kla_BetalingskortingDagen, klant.kla_Actief)
        Dim rel = svc.GetRelatie(klant.kla_Relatienr), adressen = svc.GetAdressen(rel.rel_InternRelatienr)
        Console.WriteLine("relation name {0}; addresses: {1}", rel.rel_Naam, String.Join("; ", adressen.Select(AddressOf Adres024)))
        rel.rel_Naam = "Autobedrijf Jansen" : rel.rel_Telefoonnr = "030-1234567" : klant.kla_KlantBeschrijving = "vaste klant"
        ' The code indexes addresses 0 and 1, so it expects GetAdressen to return at least two
        ' rows for a new customer.
        With adressen(0) : .adr_Naam = "Autobedrijf Jansen" : .adr_Adres = "Dorpsstraat" : .adr_Nr = "1" : .adr_Postcode = "3511AA" : .adr_Plaats = "Utrecht" : End With
        With adressen(1) : .adr_Naam = "Autobedrijf Jansen" : .adr_Adres = "Postbus" : .adr_Nr = "55" : .adr_Postcode = "3500AB" : .adr_Plaats = "Utrecht" : End With
        svc.SaveKlantgegevens(klant, rel, adressen(0), adressen(1))
        Console.WriteLine("saved: {0} ({1}), {2}; addresses: {3}", svc.GetRelatie(rel.rel_InternRelatienr).rel_Naam, svc.GetRelatie(rel.rel_InternRelatienr).rel_Telefoonnr, svc.GetKlant(klantnr).kla_KlantBeschrijving,
                          String.Join("; ", svc.GetAdressen(rel.rel_InternRelatienr).Select(AddressOf Adres024)))
        ' This creates a second customer, only to print the next number handed out.
        Console.WriteLine("next CreateKlant(0) = {0}", svc.CreateKlant(0))
        Dim plate = Guid.NewGuid()
        ' The plate's owner is the customer number, which gives VerwijderKlant a referencing row
        ' to refuse on.
        Sql024("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Eigenaar) VALUES (@p0, @p1, @p2)", plate, "12-ABC-3", klantnr)
        Try
            svc.VerwijderKlant(klantnr)
        Catch ex As Exception
            ' ?. yields Nothing when there is no inner exception, and Nothing prints as empty
            ' text.
            Console.WriteLine("VerwijderKlant({0}) with a plate: {1} {2}", klantnr, ex.Message, ex.InnerException?.Message)
        End Try
        Sql024("DELETE FROM Kenteken WHERE ken_GUID = @p0", plate)
        svc.VerwijderKlant(klantnr)
        ' All three results are read after the delete: customer, relation, and the count of
        ' addresses still linked to the relation.
        Console.WriteLine("VerwijderKlant({0}) without: customer gone {1}, relation gone {2}, addresses left {3}", klantnr, svc.GetKlant(klantnr) Is Nothing, svc.GetRelatie(rel.rel_InternRelatienr) Is Nothing, svc.GetAdressen(rel.rel_InternRelatienr).Count)
    End Sub

    ''' <summary>J024-5: supplier with three addresses, its RAI settings, delete refused while RAI settings exist, delete.</summary>
    Public Shared Sub J024_5(args As String())
        ' One factory is shared by the supplier and RAI services.
        Dim sf = Nh024(), svc As New LeverancierService(sf), rai As New RaiVastGegService(sf)
        Dim levnr = svc.CreateLeverancier(), lev = svc.GetLeverancier(levnr)
        ' Addresses are looked up by the relation number, as for customers. Indexes 0 and 1 are
        ' used below, so at least two addresses must come back.
        Dim rel = svc.GetRelatie(lev.lev_Relatienr), adressen = svc.GetAdressen(lev.lev_Relatienr)
        Console.WriteLine("CreateLeverancier() = {0}: relation {1}, currency {2}, active {3}; addresses: {4}", levnr, lev.lev_Relatienr, lev.lev_ValutaIsoCode, lev.lev_Actief, String.Join("; ", adressen.Select(AddressOf Adres024)))
        rel.rel_Naam = "Banden Groothandel Noord" : lev.lev_KlantnrBijLeverancier = "K-4711" : lev.lev_Krediettermijn = 30
        With adressen(0) : .adr_Naam = rel.rel_Naam : .adr_Adres = "Industrieweg" : .adr_Nr = "8" : .adr_Plaats = "Groningen" : End With
        With adressen(1) : .adr_Naam = rel.rel_Naam : .adr_Adres = "Postbus" : .adr_Nr = "12" : .adr_Plaats = "Groningen" : End With
        svc.SaveLeveranciergegevens(lev, rel, adressen(0), adressen(1))
        ' Reloads the supplier, so the printed values come from the database rather than from the
        ' changed object.
        lev = svc.GetLeverancier(levnr)
        Console.WriteLine("saved: {0}, our number there {1}, credit {2} days; addresses: {3}", svc.GetRelatie(lev.lev_Relatienr).rel_Naam, lev.lev_KlantnrBijLeverancier, lev.lev_Krediettermijn,
                          String.Join("; ", svc.GetAdressen(lev.lev_Relatienr).Select(AddressOf Adres024)))
        rai.CreateRaiVastGeg(levnr)
        Dim rvg = rai.GetRaiVastGeg(levnr)
        Console.WriteLine("CreateRaiVastGeg({0}): VAT code {1}, origin {2}, price factor {3}", levnr, rvg.rai_BtwKode, rvg.rai_Herkomst, rvg.rai_FaktorVerkPrijs)
        ' The EAN written here is the key for the GetRaiVastGegByEAN lookup two lines down.
        rvg.rai_EANnr = "8712345000007" : rvg.rai_FaktorVerkPrijs = 1.25 : rvg.rai_Bestelblk = True
        rai.SaveRaiVastGeg(rvg)
        Dim byEan = rai.GetRaiVastGegByEAN("8712345000007")
        Console.WriteLine("GetRaiVastGegByEAN(8712345000007): supplier {0}, factor {1}, order block {2}", byEan.rai_Leveranciernr, byEan.rai_FaktorVerkPrijs, byEan.rai_Bestelblk)
        Try
            svc.VerwijderLeverancier(levnr)
        Catch ex As Exception
            ' ?. short-circuits the whole Replace/TrimEnd chain when there is no inner exception.
            ' Double line feeds are replaced before single ones, so "a\n\nb" becomes "a b" rather
            ' than "a  b".
            Console.WriteLine("VerwijderLeverancier({0}): {1} {2}", levnr, ex.Message, ex.InnerException?.Message.Replace(vbLf & vbLf, " ").Replace(vbLf, " ").TrimEnd())
        End Try
        ' Removing the RAI row by supplier number clears the reference that blocked the first
        ' delete.
        Sql024("DELETE FROM RaiVastGeg WHERE rai_Leveranciernr = @p0", levnr)
        svc.VerwijderLeverancier(levnr)
        Console.WriteLine("without RAI settings: supplier gone {0}, relation gone {1}", svc.GetLeverancier(levnr) Is Nothing, svc.GetRelatie(lev.lev_Relatienr) Is Nothing)
    End Sub

    ''' <summary>J024-6 [order]: purchase order header saved and changed, its lines read and one changed; the free stock-correction code.</summary>
    Public Shared Sub J024_6(args As String())
        ' CInt throws when the order argument is not numeric.
        Dim ordernr = CInt(Arg(args, 0, "1001"))
        ' Detail rows are deleted before the header row of the same branch and order.
        Sql024("DELETE FROM BestelOrderDetail WHERE bod_Filiaalnr = 1 AND bod_Ordernr = @p0", ordernr) : Sql024("DELETE FROM BestelOrderHeader WHERE bo_Filiaalnr = 1 AND bo_Ordernr = @p0", ordernr)
        Dim svc As New BestelOrderService(Nh024())
        ' The header is saved new, then read back, changed and saved again, so both the insert and
        ' the update path of SaveHeader are used.
        svc.SaveHeader(New BestelOrderHeader With {.bo_Filiaalnr = 1, .bo_Ordernr = ordernr, .bo_Levnr = 20, .bo_Naam = "Banden Groothandel Noord", .bo_Plaats = "Groningen",
                       .bo_OrderDatum = New DateTime(2024, 5, 6), .bo_AflDatumTijd = New DateTime(2024, 5, 8, 10, 0, 0), .bo_LaatsteMutatiedatum = New DateTime(2024, 5, 6), .bo_Inkopernaam = "Piet"})
        Dim h = svc.GetHeader(1, ordernr)
        h.bo_Referentie = "WO-5512" : h.bo_TotaalbedragExclBtw = 389.6
        svc.SaveHeader(h)
        h = svc.GetHeader(1, ordernr)
        Console.WriteLine("order {0}/{1}: supplier {2} {3}, ordered {4:yyyy-MM-dd}, delivery {5:yyyy-MM-dd HH:mm}, reference {6}, total {7}", h.bo_Filiaalnr, h.bo_Ordernr, h.bo_Levnr, h.bo_Naam, h.bo_OrderDatum, h.bo_AflDatumTijd, h.bo_Referentie, h.bo_TotaalbedragExclBtw)
        ' Tuples are (internal line, line number, description, quantity, net price). Internal and
        ' visible numbers run in opposite order, so the printed order of lines shows which column
        ' GetDetailRegels sorts by.
        For Each line In {(1, 2, "205/55R16 Vredestein", 4.0, 86.4), (2, 1, "Ventielen set", 4.0, 1.5)}
            Sql024("INSERT INTO BestelOrderDetail (bod_Filiaalnr, bod_Ordernr, bod_InternRegelnr, bod_Regelnr, bod_Omschrijving, bod_Aantal, bod_Nettoprijs) VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5)",
                   ordernr, line.Item1, line.Item2, line.Item3, line.Item4, line.Item5)
        Next
        Dim lines = svc.GetDetailRegels(1, ordernr)
        For Each l In lines
            Console.WriteLine("  line {0} (intern {1}): {2} x {3} at {4}, order {5}", l.bod_Regelnr, l.bod_InternRegelnr, l.bod_Aantal, l.bod_Omschrijving, l.bod_Nettoprijs, l.BestelOrderHeader.bo_Referentie)
        Next
        lines(1).bod_Aantal = 2
        svc.SaveDetailRegel(lines(1))
        Console.WriteLine("after SaveDetailRegel: line {0} quantity {1}", lines(1).bod_Regelnr, svc.GetDetailRegels(1, ordernr)(1).bod_Aantal)
        ' The code table is emptied, so the first query runs with no code in use.
        Sql024("DELETE FROM VoorCorkode")
        Dim vc As New VoorraadCorrectieService(Nh024())
        Console.WriteLine("free stock-correction code with none used: {0}", vc.GetBeschikbareCorrectieCode())
        ' Codes 1–3 plus 5 leave a gap at 4, so the result shows whether a gap is reused or a
        ' number past the highest is given.
        Sql024("INSERT INTO VoorCorkode (voor_kode) VALUES (1), (2), (3), (5)")
        Console.WriteLine("with codes 1,2,3,5 used: {0}", vc.GetBeschikbareCorrectieCode())
    End Sub

    ''' <summary>J024-7: tyre storage of one car: store four tyres, change one, look up, swapped flag, take them out.</summary>
    Public Shared Sub J024_7(args As String())
        Dim plate = New Guid("7a1e0c3e-0000-4000-8000-000000000024")
        ' Child rows are removed first: tyres, then storage, then the plate. The fixed Guid lets
        ' each run clean up the previous run's rows.
        Sql024("DELETE FROM BandenOpslagBand WHERE bob_KentekenGuid = @p0", plate) : Sql024("DELETE FROM BandenOpslag WHERE bo_KentekenGuid = @p0", plate) : Sql024("DELETE FROM Kenteken WHERE ken_GUID = @p0", plate)
        Sql024("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Automerk) VALUES (@p0, @p1, @p2)", plate, "GB-123-X", "Volkswagen")
        ' A single storage record with status 1 is inserted; no record has status 2.
        Sql024("INSERT INTO BandenOpslag (bo_KentekenGuid, bo_DatumInOpslag, bo_DatumUitOpslag, bo_Status) VALUES (@p0, @p1, @p2, 1)", plate, New DateTime(2024, 10, 15), New DateTime(2025, 4, 1))
        ' The service works on this one session, which the Using block disposes when the job ends.
        Using s = New SqlSessionFactory(Setting("EasyWork")).OpenSession()
            Dim svc As New BandenOpslagService(s)
            ' Four tyres, one per position. Positions ending in "V" (LV, RV) get a profile of 6.5
            ' and the others (LA, RA) get 7.
            svc.SaveBanden({"LV", "RV", "LA", "RA"}.Select(Function(p) New BandenOpslagBand With {.bob_KentekenGuid = plate, .bob_Positie = p, .bob_Merk = "Nokian", .bob_Type = "WR Snowproof",
                .bob_Maat = "205/55R16", .bob_Seizoen = 2, .bob_Profieldiepte = If(p.EndsWith("V"), 6.5D, 7D), .bob_InOpslag = True, .bob_Locatie = "Stelling 4"}).ToList())
            Dim banden = svc.GetBanden(plate, True)
            banden(0).bob_Locatie = "Stelling 9" : banden(0).bob_Opmerking = "kleine beschadiging"
            ' Only the changed first tyre is passed back to SaveBanden.
            svc.SaveBanden(banden.Take(1).ToList())
            For Each b In svc.GetBanden(plate, True)
                Console.WriteLine("  {0} {1} {2} {3} profile {4} mm at {5} {6}", b.bob_Positie, b.bob_Merk, b.bob_Type, b.bob_Maat, b.bob_Profieldiepte, b.bob_Locatie, b.bob_Opmerking)
            Next
            ' geen is dereferenced on the next line, so the job relies on GetBandenOpslag
            ' returning an object rather than Nothing when there is no status 2 row.
            Dim opslag = svc.GetBandenOpslag(plate, 1), geen = svc.GetBandenOpslag(plate, 2)
            Console.WriteLine("GetBandenOpslag(status 1): id {0}, in {1:yyyy-MM-dd}, out {2:yyyy-MM-dd}; status 2: id {3}, in {4:yyyy-MM-dd}", opslag.bo_BandenOpslagId, opslag.bo_DatumInOpslag, opslag.bo_DatumUitOpslag, geen.bo_BandenOpslagId, geen.bo_DatumInOpslag)
            ' The arguments run left to right: the flag before, the rows SetBandenGewisseld
            ' changes, then the flag after.
            Console.WriteLine("HeeftBandenGewisseld = {0}; SetBandenGewisseld = {1} row(s); now {2}", svc.HeeftBandenGewisseld(plate), svc.SetBandenGewisseld(plate), svc.HeeftBandenGewisseld(plate))
            svc.VerwijderBanden(plate, True)
            Console.WriteLine("after VerwijderBanden: {0} tyre(s) in storage", svc.GetBanden(plate, True).Count)
        End Using
    End Sub

    ''' <summary>J024-8 [order]: work-order helpers on order 1/500: last plate, lines to deliver, invoice address, packing-slip value, line numbers, back orders, linked data, plate data.</summary>
    Public Shared Sub J024_8(args As String())
        ' New Guids on every run, so the plate, sale and link rows never collide with earlier
        ' runs.
        Dim ordernr = CInt(Arg(args, 0, "500")), plate = Guid.NewGuid(), sale = Guid.NewGuid(), link = Guid.NewGuid()
        ' Plate and Divart rows are also deleted for order 0, besides the job's own order.
        For Each q In {"DELETE FROM OrderHeader WHERE oh_Ordernr = @p0", "DELETE FROM OrderDetail WHERE od_Ordernr = @p0", "DELETE FROM OrderPBDetail WHERE opbd_Ordernr = @p0",
                         "DELETE FROM Kentekenplaat WHERE kpr_Ordernr IN (0, @p0)", "DELETE FROM Divart WHERE diva_VerkoopOrdernr IN (0, @p0)"}
            Sql024(q, ordernr)
        Next
        Sql024("DELETE FROM OrderPBHeader WHERE opbh_Klantnr = 2") : Sql024("DELETE FROM RelKlanten WHERE kla_Klantnr = 2")
        Sql024("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Automerk, ken_Autotype, ken_Chasisnr, ken_Tellerstand) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", plate, "AB-12-CD", "Volvo", "V70", "YV1SW123456789012", 152300)
        Sql024("INSERT INTO AutoverkoopDetail (avd_GUID, avd_KentekenGUID) VALUES (@p0, @p1)", sale, plate)
        Sql024("INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_KentekenGuid, oh_Kenteken, oh_Passant) VALUES (1, @p0, 2, @p1, @p2, 1)", ordernr, plate, "")
        Sql024("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_LinkID) VALUES (1, @p0, 1, 11, @p1), (1, @p0, 3, 13, NULL)", ordernr, link)
        Sql024("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_LinkID, od_AutoverkoopDetailGuid) VALUES (1, @p0, 4, 14, @p1, @p2)", ordernr, link, sale)
        Sql024("INSERT INTO OrderPBDetail (opbd_Filiaalnr, opbd_Ordernr, opbd_Regelnr, opbd_Regelsoort, opbd_AantalTeLeveren) VALUES (1, @p0, 1, 'A', 2), (1, @p0, 2, 'A', 0), (1, @p0, 3, 'T', 1)", ordernr)
        ' Customer 2 has packing-slip totals of 100.50 in branch 1 and 20 in branch 2, so the two
        ' GetPakbonWaarde calls differ only by the branch-2 row.
        Sql024("INSERT INTO OrderPBHeader (opbh_Filiaalnr, opbh_Klantnr, opbh_TotaalbedragExclBtw) VALUES (1, 2, 100.50), (2, 2, 20)")
        Sql024("INSERT INTO Kentekenplaat (kpr_Filiaalnr, kpr_Kenteken, kpr_Klantnr, kpr_Klantnaam, kpr_DatumAfgifte, kpr_Ordernr, kpr_InternRegelnr) VALUES (1, @p0, 2, @p1, @p2, @p3, 14)", "AB-12-CD", "Jansen", New DateTime(2024, 5, 1), ordernr)
        Sql024("INSERT INTO Divart (diva_Filiaalnr, diva_SoortAktie, diva_VerkoopOrdernr, diva_VerkoopOrderregelnr) VALUES (1, 'V', @p0, 14), (1, 'I', @p0, 14)", ordernr)
        Sql024("INSERT INTO Relaties (rel_Naam) VALUES (@p0)", "Jansen")
        Using s = New SqlSessionFactory(Setting("EasyWork")).OpenSession()
            ' MAX takes the relation that was just inserted as its key, which holds only while no
            ' other relation is added in between.
            Dim rel = s.ExecuteScalar(Of Integer)("SELECT MAX(rel_InternRelatienr) FROM Relaties")
            s.ExecuteNonQuery("INSERT INTO RelKlanten (kla_Klantnr, kla_GUID, kla_Relatienr) VALUES (2, @p0, @p1)", Guid.NewGuid(), rel)
            ' A default (1) address of type 2 for the relation of customer 2 is the data
            ' GetFactuurAdres(2) has to find. Customer 99 has no row.
            s.ExecuteNonQuery("INSERT INTO RelAdres (adr_Relatienr, adr_SoortAdres, adr_Standaard, adr_Naam, adr_Adres, adr_Nr, adr_Postcode, adr_Plaats) VALUES (@p0, 2, 1, @p1, @p2, @p3, @p4, @p5)", rel, "J. Jansen", "Kerkstraat", "7", "3512CD", "Utrecht")
        End Using
        Dim cs = Setting("EasyWork"), svc As New WerkorderService(cs)
        Console.WriteLine("GetLaatsteKenteken = {0}; lines to deliver on the packing slip: {1}", svc.GetLaatsteKenteken(1, ordernr), svc.GetAantalTeLeverenRegelsInPakbon(1, ordernr))
        Dim fa = svc.GetFactuurAdres(2)
        Console.WriteLine("GetFactuurAdres(2) = {0}, {1} {2}, {3} {4}; GetFactuurAdres(99) is Nothing: {5}", fa.Naam, fa.Adres, fa.Huisnr, fa.Postcode, fa.Plaats, svc.GetFactuurAdres(99) Is Nothing)
        Console.WriteLine("GetPakbonWaarde(2) = {0}; branch 1 only = {1}", svc.GetPakbonWaarde(2, False, 0), svc.GetPakbonWaarde(2, True, 1))
        Console.WriteLine("GetInternRegelnr(line 4) = {0}; GetRegelnrOfInternRegelnr(11) = {1}; line 9 = {2}; IsPassant = {3}", svc.GetInternRegelnr(1, ordernr, 4), svc.GetRegelnrOfInternRegelnr(1, ordernr, 11), svc.GetInternRegelnr(1, ordernr, 9), svc.IsPassant(1, ordernr))
        Console.WriteLine("GetLinkedRows = {0}", String.Join(",", svc.GetLinkedRows(link.ToString(), ordernr, 1)))
        svc.VerwijderRegelsInBackorder(1, ordernr)
        svc.DeleteExtendedData(1, ordernr, 14)
        svc.UpdateKentekenDataInOrder(1, ordernr)
        Using s = New SqlSessionFactory(cs).OpenSession()
            Console.WriteLine("packing-slip lines left: {0}", s.ExecuteScalar(Of Integer)("SELECT COUNT(*) FROM OrderPBDetail WHERE opbd_Ordernr = @p0", ordernr))
            ' The freed plate row is found by its now-empty customer name.
            Dim kp = s.GetFirstDataRow("SELECT kpr_Kenteken, kpr_Klantnr, kpr_DatumAfgifte FROM Kentekenplaat WHERE kpr_Filiaalnr = 1 AND kpr_Klantnaam = ''")
            Console.WriteLine("plate freed: '{0}', customer {1}, issued {2:yyyy-MM-dd}; divart rows of the order: {3}", kp(0), kp(1), kp(2), s.ExecuteScalar(Of Integer)("SELECT COUNT(*) FROM Divart WHERE diva_VerkoopOrdernr = @p0", ordernr))
            Dim oh = s.GetFirstDataRow("SELECT oh_Kenteken, oh_Automerk, oh_Autotype, oh_Chasisnr, oh_Kilometerstand FROM OrderHeader WHERE oh_Filiaalnr = 1 AND oh_Ordernr = @p0", ordernr)
            Console.WriteLine("order plate data: {0} {1} {2} {3} {4} km", oh(0), oh(1), oh(2), oh(3), oh(4))
        End Using
    End Sub

    ''' <summary>J024-9 [VIN]: BPM residual amount of 10000 for a few ages, and the meldcode from a VIN.</summary>
    Public Shared Sub J024_9(args As String())
        Sql024("DELETE FROM BPMtabel")
        ' Three age bands in months: 0–24, 24–60 and 60–600, each with its own depreciation
        ' columns.
        Sql024("INSERT INTO BPMtabel (bpmn_ouderdom_vanaf_maanden, bpmn_ouderdom_tot_maanden, bpmn_bpm_afschrijving, bpmn_maand_afschrijving, bpmt_bpm_afschrijving) VALUES (0, 24, 0, 1.5, 20), (24, 60, 36, 0.75, 45), (60, 600, 63, 0.5, 80)")
        Dim svc As New BPMBepalingService(Setting("EasyWork")), peil = New DateTime(2024, 3, 20)
        ' Relative to the reference date these ages are about 6, 26, 69 and 409 months, so the
        ' first falls in the first band, the second in the middle band, and the last two in the
        ' 60–600 band.
        For Each d In {New DateTime(2023, 9, 1), New DateTime(2022, 1, 15), New DateTime(2018, 6, 30), New DateTime(1990, 2, 1)}
            Console.WriteLine("first admitted {0:yyyy-MM-dd}, on {1:yyyy-MM-dd}: {2:0.00}", d, peil, svc.BerekenBPMBedrag(peil, d, 10000D, False))
        Next
        ' The True flag marks a new car. The second call moves the reference date back, to the
        ' period the message labels as the old table.
        Console.WriteLine("new car: {0:0.00}; on 2006-03-20 (old table) for 2004-01-15: {1:0.00}", svc.BerekenBPMBedrag(peil, New DateTime(2022, 1, 15), 10000D, True), svc.BerekenBPMBedrag(New DateTime(2006, 3, 20), New DateTime(2004, 1, 15), 10000D, False))
        Dim vin = Arg(args, 0, "WVWZZZ1KZ8W123456")
        ' The second call passes a three-character string, far shorter than the default chassis
        ' number.
        Console.WriteLine("MeldcodeUitChassisnummer({0}) = {1}; (AB1) = {2}", vin, GenericFunctions.MeldcodeUitChassisnummer(vin), GenericFunctions.MeldcodeUitChassisnummer("AB1"))
    End Sub

End Class
