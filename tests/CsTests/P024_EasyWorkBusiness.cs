// Tests of part 024 PrineviaEasyWorkBusiness, on the SQL Server stand-in with the 024 mappings.
using System;
using System.Collections.Generic;
using System.Linq;
using NHibernate;
using NHibernate.Cfg;
using NHibernate.Dialect;
using NHibernate.Driver;
using Prinevia.Common.Data;
using Prinevia.EasyWork.Business.Core;
using Prinevia.EasyWork.Business.Exceptions;
using Prinevia.EasyWork.Business.Functions;
using Prinevia.EasyWork.Business.Mappings;
using Prinevia.EasyWork.Business.Models;
using Prinevia.EasyWork.Business.Services;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// Exercises the EasyWork business services against a SQL Server database from the shared
    /// fixture. Each test seeds or clears its rows with raw SQL through Sql, then calls a service
    /// and checks both results and refusals read back from the database. Entity services take the
    /// NHibernate factory, which is built once per connection string and cached statically. The
    /// other services take the SqlSessionFactory, the connection string or an open session. Several
    /// tests clear whole tables first, so numbering and defaults start from a known state.
    /// </summary>
    public class P024_EasyWorkBusiness : IClassFixture<SqlServerFixture>
    {
        /// <summary>
        /// Static so that every instance of the class, which xUnit creates anew for each test,
        /// reuses one factory per connection string; building one from the mappings then happens at
        /// most once per string.
        /// </summary>
        static readonly Dictionary<string, ISessionFactory> Factories = new Dictionary<string, ISessionFactory>();
        readonly string cs;
        readonly ISessionFactory sf;
        readonly SqlSessionFactory dbsf;

        public P024_EasyWorkBusiness(SqlServerFixture sql)
        {
            cs = sql.ConnectionString;
            // Made per instance, unlike the NHibernate factory; it serves the raw-SQL helpers and
            // the services that take it.
            dbsf = new SqlSessionFactory(cs);
            // The lookup and the store both sit under the lock, so instances constructed on
            // several threads at once still build only one factory per connection string.
            lock (Factories)
            {
                if (!Factories.TryGetValue(cs, out sf))
                {
                    var cfg = new Configuration();
                    // Keyword auto-import is switched off, so building the factory does not read
                    // the database's reserved words.
                    cfg.DataBaseIntegration(db => { db.Dialect<MsSql2008Dialect>(); db.Driver<SqlClientDriver>(); db.ConnectionString = cs; db.KeywordsAutoImport = Hbm2DDLKeyWords.None; });
                    // These mappings decide which tables and columns the entity services read and
                    // write.
                    cfg.AddMapping(EntityMappings.Create());
                    Factories[cs] = sf = cfg.BuildSessionFactory();
                }
            }
        }

        void Sql(string sql, params object[] values)
        {
            using (var s = dbsf.OpenSession()) s.ExecuteNonQuery(sql, values);
        }

        /// <summary>
        /// Deletes any row with this id before inserting it, so reruns don't clash on the key, then
        /// loads the user by name into a fresh UserFactory. The password goes in through CodeerHan,
        /// so CheckPassword can match the plain text. Every such user gets start value 2 and
        /// allowed list '1,2'.
        /// </summary>
        UserFactory User(short id, string name, string password)
        {
            Sql("DELETE FROM OptieGebruikers WHERE gebr_UserId = @p0", id);
            Sql("INSERT INTO OptieGebruikers (gebr_UserId, gebr_Naam, gebr_Password, gebr_OpstartFiliaal, gebr_ToegestaneFilialen) VALUES (@p0, @p1, @p2, 2, '1,2')", id, name, UserFactory.CodeerHan(password));
            var uf = new UserFactory(dbsf);
            uf.GetUser(name);
            return uf;
        }

        /// <summary>
        /// The stored list '1,2' comes back as shorts { 1, 2 }. After a failed CheckNaam, UserId
        /// reads -1. GetUser for an unknown name throws a plain Exception, which Assert.Throws
        /// matches by exact type.
        /// </summary>
        [Fact]
        public void J024_1_LoginGoodAndWrongPassword()
        {
            var uf = User(11, "Kees", "geheim");
            Assert.Equal(new short[] { 1, 2 }, uf.ToegestaneFilialen);
            Assert.Equal(2, uf.OpstartFiliaal);
            Assert.True(uf.CheckPassword("geheim"));
            Assert.False(uf.CheckPassword("fout"));
            Assert.False(uf.SuperUser);
            Assert.False(uf.CheckNaam("Niemand"));
            Assert.Equal(-1, uf.UserId);
            Assert.Throws<Exception>(() => uf.GetUser("Niemand"));
        }

        /// <summary>
        /// The first write of a name reports Inserted and the second Updated. GetSettingInt returns
        /// its second argument when the name has no row (5 here). A value set for device KASSA1 is
        /// not seen under KASSA2. A UserFactory that never loaded a user still reads and writes
        /// settings the same way.
        /// </summary>
        [Fact]
        public void J024_2_SettingsWriteOverwriteTypedAndPerDevice()
        {
            var st = User(12, "Els", "x").Settings;
            Assert.Equal(SettingsSetKind.Inserted, st.SetSetting("T2.Printer", "Balie"));
            Assert.Equal(SettingsSetKind.Updated, st.SetSetting("T2.Printer", "Werkplaats"));
            Assert.Equal("Werkplaats", st.GetSetting("T2.Printer"));
            st.SetSettingInt("T2.Kopieen", 3);
            Assert.Equal(3, st.GetSettingInt("T2.Kopieen", 1));
            Assert.Equal(5, st.GetSettingInt("T2.Onbekend", 5));
            st.SetSettingByDevice("KASSA1", "T2.Lade", "open");
            Assert.Equal("open", st.GetSettingByDevice("KASSA1", "T2.Lade"));
            Assert.Null(st.GetSettingByDevice("KASSA2", "T2.Lade"));
            var general = new UserFactory(dbsf).Settings;
            Assert.Equal(SettingsSetKind.Inserted, general.SetSetting("T2.Taal", "nl"));
            Assert.Equal(SettingsSetKind.Updated, general.SetSetting("T2.Taal", "en"));
            Assert.Equal("en", general.GetSetting("T2.Taal"));
        }

        /// <summary>
        /// The overload taking 0, 0 and an empty string writes a row that user 13 reads as 21 while
        /// it has none of its own; once its own row holds 9, that value wins. Moving the end date
        /// of user 13's rows into the past takes its own row out of its dates, so 21 shows again. A
        /// null name returns NotSet.
        /// </summary>
        [Fact]
        public void SettingsOwnValueBeforeGeneralWithinItsDatesAndNullNameNotSet()
        {
            var st = User(13, "Jan", "x").Settings;
            st.SetSetting(0, 0, "", "T2.Btw", "21");
            Assert.Equal("21", st.GetSetting("T2.Btw"));
            st.SetSetting("T2.Btw", "9");
            Assert.Equal("9", st.GetSetting("T2.Btw"));
            Sql("UPDATE OptieSettings SET os_DatumTot = @p0 WHERE os_UserID = 13", new DateTime(2000, 1, 1));
            Assert.Equal("21", st.GetSetting("T2.Btw"));
            Assert.Equal(SettingsSetKind.NotSet, st.SetSetting(null, "x"));
        }

        /// <summary>
        /// Bdrnaam is reset to rows 1 and 2, and CreateArtikel is expected to give the new article
        /// a stock row for each: the one for 2 is checked at once and the one for 1 is used later.
        /// The ArtikelStandaard row for group 31 supplies 'liter'. A second purchase row for the
        /// same article and 77 must fail.
        /// </summary>
        [Fact]
        public void J024_3_ArticleCreateSaveAndDeleteRefusedWhileReferenced()
        {
            Sql("DELETE FROM Bdrnaam");
            Sql("INSERT INTO Bdrnaam (bdr_Filiaalnr, bdr_Bedrijfsnaam) VALUES (1, 'A'), (2, 'B')");
            Sql("INSERT INTO ArtikelStandaard (arts_Artikelgroep, arts_BTWCode, arts_Verpakkingseenheid) VALUES (31, 1, 'liter')");
            var svc = new ArtikelService(sf, dbsf);
            var art = svc.CreateArtikel(31);
            int id = art.art_InternArtikelnr;
            Assert.True(id > 0);
            Assert.Equal("liter", art.art_Verpakkingseenheid);
            Assert.NotNull(svc.GetArtikelVoorraad(2, id));
            art.art_Artikelnr = "T3-OLIE";
            svc.CreateArtikelInkoop(id, 77, "L-1", 31);
            Assert.ThrowsAny<Exception>(() => svc.CreateArtikelInkoop(id, 77, "L-1", 31));
            var inkoop = svc.GetArtikelInkoop(id, 77);
            inkoop.arti_InkoopPrijs = 7.4m;
            var vrd = svc.GetArtikelVoorraad(1, id);
            vrd.avr_Minimaal = 6;
            // One call stores the article, stock and purchase changes, with null as the second
            // argument; each change is then read back on its own.
            svc.SaveArtikelgegevens(art, null, vrd, inkoop);
            Assert.Equal(id, svc.GetArtikel("T3-OLIE").art_InternArtikelnr);
            Assert.Equal(7.4m, svc.GetArtikelInkoop(id, 77).arti_InkoopPrijs);
            Assert.Equal(6m, svc.GetArtikelVoorraad(1, id).avr_Minimaal);
            // The saved number already exists in group 31, so asking with id 0 reports it as not
            // unique.
            Assert.False(svc.IsArtikelArtikelgroepUniek(0, "T3-OLIE", 31));
            // A VoorCorDetail row that points at the article blocks deletion, and the message
            // lists it. Once that row is removed the delete succeeds, and the purchase row for 77
            // is gone as well.
            Sql("INSERT INTO VoorCorDetail (vcd_Filiaalnr, vcd_Correctienr, vcd_Regelnr, vcd_InternArtikelnr) VALUES (1, 1, 1, @p0)", id);
            Assert.Contains("- Opgeslagen voorraadcorrectie", Assert.Throws<Exception>(() => svc.DeleteArtikel(id)).Message);
            Sql("DELETE FROM VoorCorDetail WHERE vcd_InternArtikelnr = @p0", id);
            svc.DeleteArtikel(id);
            Assert.Null(svc.GetArtikel(id));
            Assert.Null(svc.GetArtikelInkoop(id, 77));
        }

        /// <summary>
        /// With no ArtikelStandaard row for -1 and none for 32, a new article gets BTW code 2 and
        /// 'st.'. Once a -1 row exists, its values fill a group-32 article while the group itself
        /// stays 32.
        /// </summary>
        [Fact]
        public void ArticleDefaultsFromGenericRowAndDeleteRefusedWhileStockHeld()
        {
            var svc = new ArtikelService(sf, dbsf);
            Sql("DELETE FROM ArtikelStandaard WHERE arts_Artikelgroep = -1");
            var plain = svc.CreateArtikel(32);
            Assert.Equal(2, plain.art_BTWCode);
            Assert.Equal("st.", plain.art_Verpakkingseenheid);
            Sql("INSERT INTO ArtikelStandaard (arts_Artikelgroep, arts_BTWCode, arts_Verpakkingseenheid) VALUES (-1, 1, 'doos')");
            var generic = svc.CreateArtikel(32);
            Assert.Equal("doos", generic.art_Verpakkingseenheid);
            Assert.Equal(32, generic.art_Artikelgroep);
            var stock = svc.CreateArtikelVoorraad(9, generic.art_InternArtikelnr);
            // Technical -2 and reserved 2 add up to zero, yet stock counts as present and blocks
            // deletion, so the check cannot rest on their total.
            Sql("UPDATE ArtikelVrrdGeg SET avr_Technisch = -2, avr_GereserveerdeVoorraad = 2 WHERE avr_Filiaalnr = 9 AND avr_InternArtikelnr = @p0", stock.avr_InternArtikelnr);
            Assert.True(svc.GetVoorraadAanwezig(generic.art_InternArtikelnr));
            Assert.Contains("- Bestelde-, Gereserveerde- Of Technischevoorraad", Assert.Throws<Exception>(() => svc.DeleteArtikel(generic.art_InternArtikelnr)).Message);
        }

        /// <summary>
        /// AVastGeg is reset to one row with key 1 holding 30 and 1.5, and the new customer copies
        /// both values. CreateKlant(400) keeps the number asked for. It also makes a relation with
        /// two addresses; sorted by adr_SoortAdres, their adr_Standaard values are 0 then 1.
        /// VerwijderKlant removes the customer, the relation and the addresses.
        /// </summary>
        [Fact]
        public void J024_4_CustomerCreateSaveAndDelete()
        {
            Sql("DELETE FROM AVastGeg");
            Sql("INSERT INTO AVastGeg (cfg_Key, cfg_KlantKrediettermijn, cfg_KlantBetalingsKortPerc) VALUES (1, 30, 1.5)");
            var svc = new KlantService(sf);
            int nr = svc.CreateKlant(400);
            var klant = svc.GetKlant(nr);
            Assert.Equal(400, nr);
            Assert.Equal(30, klant.kla_Krediettermijn);
            Assert.Equal(1.5m, klant.kla_BetalingskortingPercentage);
            var rel = svc.GetRelatie(klant.kla_Relatienr);
            var adressen = svc.GetAdressen(rel.rel_InternRelatienr);
            Assert.Equal(new short[] { 0, 1 }, adressen.OrderBy(a => a.adr_SoortAdres).Select(a => a.adr_Standaard));
            rel.rel_Naam = "Jansen";
            adressen[0].adr_Plaats = "Utrecht";
            svc.SaveKlantgegevens(klant, rel, adressen[0], adressen[1]);
            Assert.Equal("Jansen", svc.GetRelatie(rel.rel_InternRelatienr).rel_Naam);
            Assert.Contains(svc.GetAdressen(rel.rel_InternRelatienr), a => a.adr_Plaats == "Utrecht");
            svc.VerwijderKlant(nr);
            Assert.Null(svc.GetKlant(nr));
            Assert.Null(svc.GetRelatie(rel.rel_InternRelatienr));
            Assert.Empty(svc.GetAdressen(rel.rel_InternRelatienr));
        }

        [Fact]
        public void CustomerDeleteRefusedWithPlateOrderInvoiceOrPackingSlip()
        {
            Sql("DELETE FROM AVastGeg");
            Sql("INSERT INTO AVastGeg (cfg_Key) VALUES (1)");
            var svc = new KlantService(sf);
            var refusals = new[] {
                ("INSERT INTO Kenteken (ken_GUID, ken_Bedrijf) VALUES (@p1, @p0)", "kentekens"),
                ("INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr) VALUES (1, @p0, @p0)", "openstaande orders"),
                ("INSERT INTO OrderHistHeader (ohh_Klantnr) VALUES (@p0)", "bestaande facturen"),
                ("INSERT INTO OrderPBHeader (opbh_Filiaalnr, opbh_Klantnr) VALUES (1, @p0)", "bestaande pakbonnen") };
            foreach (var r in refusals)
            {
                int nr = svc.CreateKlant(0);
                Sql(r.Item1, nr, Guid.NewGuid());
                var ex = Assert.Throws<KlantException>(() => svc.VerwijderKlant(nr));
                Assert.Contains(r.Item2, ex.InnerException.Message);
                Assert.NotNull(svc.GetKlant(nr));
            }
        }

        /// <summary>
        /// With RelLeveranciers empty, the first free number is 1. With customers 1, 2 and 3 taken,
        /// asking for -1 yields 4, the lowest unused number.
        /// </summary>
        [Fact]
        public void NumberGapSearchStartsAtOneAndTakesTheFreeNumber()
        {
            Sql("DELETE FROM RelLeveranciers");
            Assert.Equal(1, new LeverancierService(sf).CreateLeverancier());
            Sql("DELETE FROM RelKlanten");
            Sql("DELETE FROM AVastGeg");
            Sql("INSERT INTO AVastGeg (cfg_Key) VALUES (1)");
            var svc = new KlantService(sf);
            svc.CreateKlant(1); svc.CreateKlant(2); svc.CreateKlant(3);
            Assert.Equal(4, svc.CreateKlant(-1));
        }

        /// <summary>
        /// A new supplier comes with three addresses. CreateRaiVastGeg keys its row by the supplier
        /// number and marks it 'RAI', and the saved EAN finds that row again. The Boekregelsfakt
        /// row does not block deletion: the refusal names only the Rai row, and once that row is
        /// deleted VerwijderLeverancier succeeds while the Boekregelsfakt row is still present.
        /// </summary>
        [Fact]
        public void J024_5_SupplierWithRaiSettingsAndRefusedDelete()
        {
            var svc = new LeverancierService(sf);
            var rai = new RaiVastGegService(sf);
            int nr = svc.CreateLeverancier(500);
            var lev = svc.GetLeverancier(nr);
            Assert.Equal(3, svc.GetAdressen(lev.lev_Relatienr).Count);
            Assert.Equal(nr, rai.CreateRaiVastGeg(nr));
            var rvg = rai.GetRaiVastGeg(nr);
            Assert.Equal("RAI", rvg.rai_Herkomst);
            rvg.rai_EANnr = "8712345000507";
            rai.SaveRaiVastGeg(rvg);
            Assert.Equal(nr, rai.GetRaiVastGegByEAN("8712345000507").rai_Leveranciernr);
            Sql("INSERT INTO Boekregelsfakt (brf_Relatienr, brf_Subkode) VALUES (@p0, 1)", nr);
            var ex = Assert.Throws<LeverancierException>(() => svc.VerwijderLeverancier(nr));
            Assert.Contains("- Rai vaste gegevens", ex.InnerException.Message);
            Assert.DoesNotContain("Boekregelsfakt", ex.InnerException.Message);
            Sql("DELETE FROM RaiVastGeg WHERE rai_Leveranciernr = @p0", nr);
            svc.VerwijderLeverancier(nr);
            Assert.Null(svc.GetLeverancier(nr));
            Assert.Null(svc.GetRelatie(lev.lev_Relatienr));
        }

        /// <summary>
        /// Reading a saved header back and saving it again updates the same row. Detail lines come
        /// back in bod_Regelnr order: intern 2 has Regelnr 1, so the order is 2 then 1, and each
        /// line carries its header. With VoorCorkode empty the free code is 1; with 1 to 3 taken it
        /// is 4.
        /// </summary>
        [Fact]
        public void J024_6_PurchaseOrderHeaderLinesAndFreeCorrectionCode()
        {
            var svc = new BestelOrderService(sf);
            var d = new DateTime(2024, 5, 6);
            svc.SaveHeader(new BestelOrderHeader { bo_Filiaalnr = 1, bo_Ordernr = 600, bo_Levnr = 20, bo_Naam = "Noord", bo_OrderDatum = d, bo_AflDatumTijd = d, bo_LaatsteMutatiedatum = d });
            var h = svc.GetHeader(1, 600);
            h.bo_Referentie = "WO-1";
            svc.SaveHeader(h);
            Assert.Equal("WO-1", svc.GetHeader(1, 600).bo_Referentie);
            Sql("INSERT INTO BestelOrderDetail (bod_Filiaalnr, bod_Ordernr, bod_InternRegelnr, bod_Regelnr, bod_Aantal) VALUES (1, 600, 1, 2, 4), (1, 600, 2, 1, 1)");
            var lines = svc.GetDetailRegels(1, 600);
            Assert.Equal(new[] { 2, 1 }, lines.Select(l => l.bod_InternRegelnr));
            Assert.Equal("WO-1", lines[0].BestelOrderHeader.bo_Referentie);
            lines[1].bod_Aantal = 2;
            svc.SaveDetailRegel(lines[1]);
            Assert.Equal(2.0, svc.GetDetailRegels(1, 600)[1].bod_Aantal);
            Sql("DELETE FROM VoorCorkode");
            var vc = new VoorraadCorrectieService(sf);
            Assert.Equal(1, vc.GetBeschikbareCorrectieCode());
            Sql("INSERT INTO VoorCorkode (voor_kode) VALUES (1), (2), (3)");
            Assert.Equal(4, vc.GetBeschikbareCorrectieCode());
        }

        /// <summary>
        /// The storage row has status 1, so asking for status 2 finds nothing and returns a row
        /// holding a default date. A tyre saved as new is read back, changed and saved again, which
        /// leaves a single row. SetBandenGewisseld reports 1, after which HeeftBandenGewisseld is
        /// true. All calls go through the one open session s.
        /// </summary>
        [Fact]
        public void J024_7_TyreStorage()
        {
            var plate = Guid.NewGuid();
            Sql("INSERT INTO Kenteken (ken_GUID, ken_Kenteken) VALUES (@p0, 'T7')", plate);
            Sql("INSERT INTO BandenOpslag (bo_KentekenGuid, bo_DatumInOpslag, bo_DatumUitOpslag, bo_Status) VALUES (@p0, @p1, @p1, 1)", plate, new DateTime(2024, 10, 15));
            using (var s = dbsf.OpenSession())
            {
                var svc = new BandenOpslagService(s);
                svc.SaveBanden(new List<BandenOpslagBand> { new BandenOpslagBand { bob_KentekenGuid = plate, bob_Merk = "Nokian", bob_Profieldiepte = 6.5m, bob_InOpslag = true } });
                var banden = svc.GetBanden(plate, true);
                banden[0].bob_Locatie = "R9";
                svc.SaveBanden(banden);
                Assert.Equal("R9", svc.GetBanden(plate, true).Single().bob_Locatie);
                Assert.Equal(6.5m, svc.GetBanden(plate, true)[0].bob_Profieldiepte);
                Assert.Equal(new DateTime(2024, 10, 15), svc.GetBandenOpslag(plate, 1).bo_DatumInOpslag);
                Assert.Equal(new DateTime(1990, 1, 1), svc.GetBandenOpslag(plate, 2).bo_DatumInOpslag);
                Assert.False(svc.HeeftBandenGewisseld(plate));
                Assert.Equal(1, svc.SetBandenGewisseld(plate));
                Assert.True(svc.HeeftBandenGewisseld(plate));
                svc.VerwijderBanden(plate, true);
                Assert.Empty(svc.GetBanden(plate, true));
            }
        }

        /// <summary>
        /// Worked numbers: customer 80's two OrderPBHeader rows total 100.5 + 20 = 120.5 with the
        /// flag false, and 100.5 with the flag true and 1. Only one detail row has anything left to
        /// deliver (2 against 0), so the count is 1. Regelnr 2 maps to intern 12, and intern 11
        /// maps back to Regelnr 1. Regelnr 9 doesn't exist and gives -1. An empty link id gives no
        /// rows.
        /// </summary>
        [Fact]
        public void J024_8_WorkOrderHelpers()
        {
            Guid plate = Guid.NewGuid(), sale = Guid.NewGuid(), link = Guid.NewGuid();
            Sql("INSERT INTO Kenteken (ken_GUID, ken_Kenteken, ken_Automerk, ken_Tellerstand) VALUES (@p0, 'AB-12-CD', 'Volvo', 1500)", plate);
            Sql("INSERT INTO AutoverkoopDetail (avd_GUID, avd_KentekenGUID) VALUES (@p0, @p1)", sale, plate);
            Sql("INSERT INTO OrderHeader (oh_Filiaalnr, oh_Ordernr, oh_Klantnr, oh_KentekenGuid) VALUES (1, 800, 80, @p0)", plate);
            Sql("INSERT INTO OrderDetail (od_Filiaalnr, od_Ordernr, od_Regelnr, od_InternRegelnr, od_LinkID, od_AutoverkoopDetailGuid) VALUES (1, 800, 1, 11, @p0, NULL), (1, 800, 2, 12, @p0, @p1)", link, sale);
            Sql("INSERT INTO OrderPBDetail (opbd_Filiaalnr, opbd_Ordernr, opbd_Regelnr, opbd_AantalTeLeveren) VALUES (1, 800, 1, 2), (1, 800, 2, 0)");
            Sql("INSERT INTO OrderPBHeader (opbh_Filiaalnr, opbh_Klantnr, opbh_TotaalbedragExclBtw) VALUES (1, 80, 100.5), (2, 80, 20)");
            Sql("INSERT INTO Divart (diva_Filiaalnr, diva_SoortAktie, diva_VerkoopOrdernr, diva_VerkoopOrderregelnr) VALUES (1, 'V', 800, 12), (1, 'I', 800, 12)");
            var svc = new WerkorderService(cs);
            Assert.Equal("AB-12-CD", svc.GetLaatsteKenteken(1, 800));
            Assert.Equal(1, svc.GetAantalTeLeverenRegelsInPakbon(1, 800));
            Assert.Equal(120.5m, svc.GetPakbonWaarde(80, false, 0));
            Assert.Equal(100.5m, svc.GetPakbonWaarde(80, true, 1));
            Assert.Equal(12, svc.GetInternRegelnr(1, 800, 2));
            Assert.Equal(1, svc.GetRegelnrOfInternRegelnr(1, 800, 11));
            Assert.Equal(-1, svc.GetInternRegelnr(1, 800, 9));
            Assert.Equal(new[] { 1, 0 }, svc.GetLinkedRows(link.ToString(), 800, 1));
            Assert.Empty(svc.GetLinkedRows("", 800, 1));
            Assert.False(svc.IsPassant(1, 800));
            svc.VerwijderRegelsInBackorder(1, 800);
            svc.DeleteExtendedData(1, 800, 12);
            svc.UpdateKentekenDataInOrder(1, 800);
            using (var s = dbsf.OpenSession())
            {
                Assert.Equal(1, s.ExecuteScalar<int>("SELECT COUNT(*) FROM OrderPBDetail WHERE opbd_Ordernr = 800"));
                Assert.Equal(0, s.ExecuteScalar<int>("SELECT COUNT(*) FROM Divart WHERE diva_VerkoopOrdernr = 800"));
                Assert.Equal("Volvo", s.ExecuteScalar<string>("SELECT oh_Automerk FROM OrderHeader WHERE oh_Ordernr = 800"));
            }
        }

        /// <summary>
        /// The asserted 6175 equals 10000 less 38.25 percent, which is the second row's 36 plus
        /// three months at 0.75; with the last argument true, the full 10000 comes back. The
        /// meldcode is the last four characters of the chassis number.
        /// </summary>
        [Fact]
        public void J024_9_BpmResidualAmountAndMeldcode()
        {
            Sql("DELETE FROM BPMtabel");
            Sql("INSERT INTO BPMtabel (bpmn_ouderdom_vanaf_maanden, bpmn_ouderdom_tot_maanden, bpmn_bpm_afschrijving, bpmn_maand_afschrijving) VALUES (0, 24, 0, 1.5), (24, 60, 36, 0.75)");
            var svc = new BPMBepalingService(cs);
            Assert.Equal(6175m, svc.BerekenBPMBedrag(new DateTime(2024, 3, 20), new DateTime(2022, 1, 15), 10000m, false));
            Assert.Equal(10000m, svc.BerekenBPMBedrag(new DateTime(2024, 3, 20), new DateTime(2022, 1, 15), 10000m, true));
            Assert.Equal("3456", GenericFunctions.MeldcodeUitChassisnummer("WVWZZZ1KZ8W123456"));
        }

        /// <summary>
        /// A single row covers 0 to 60 months at 90 plus 5 a month, so an age of just over two
        /// years already passes 100 percent and the result is 0. An age far beyond 60 months with
        /// true also gives 0. Without true, the same kind of age matches no row and
        /// BpmBepalingException is thrown. 'AB1' gives 'XXX1' and null gives an empty string.
        /// </summary>
        [Fact]
        public void BpmRulesAgeBoundsCapAndMissingRow()
        {
            Sql("DELETE FROM BPMtabel");
            Sql("INSERT INTO BPMtabel (bpmn_ouderdom_vanaf_maanden, bpmn_ouderdom_tot_maanden, bpmn_bpm_afschrijving, bpmn_maand_afschrijving) VALUES (0, 60, 90, 5)");
            var svc = new BPMBepalingService(cs);
            Assert.Equal(0m, svc.BerekenBPMBedrag(new DateTime(2024, 3, 20), new DateTime(2022, 1, 31), 10000m, false));
            Assert.Equal(0m, svc.BerekenBPMBedrag(new DateTime(2024, 3, 20), new DateTime(1992, 1, 1), 10000m, true));
            Assert.Throws<BpmBepalingException>(() => svc.BerekenBPMBedrag(new DateTime(2024, 3, 20), new DateTime(2010, 1, 1), 10000m, false));
            Assert.Equal("XXX1", GenericFunctions.MeldcodeUitChassisnummer("AB1"));
            Assert.Equal("", GenericFunctions.MeldcodeUitChassisnummer(null));
        }
    }
}
