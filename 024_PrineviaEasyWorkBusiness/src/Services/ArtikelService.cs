/*
 * Manages article data: the master record (ArtikelStam), stock per branch (ArtikelVrrdGeg) and
 * purchase records per supplier (ArtikelInkoop). Entity reads and saves go through the NHibernate
 * session factory, and raw SQL deletes, updates and checks go through the IDbSession factory. The
 * two factories are the only shared state, and every method opens and closes its own short-lived
 * session, so entities come back detached. CreateArtikel fills in the group's defaults through
 * VulMetArtikelStandaard and adds one stock row for every branch in a single transaction.
 * DeleteArtikel first asks CheckArtikelMagWeg, which uses GetVoorraadAanwezig, whether the article
 * is still referenced, and only then removes the dependent rows and the master row together.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Linq.Expressions;
using System.Text;

using NHibernate;
using NHibernate.Criterion;

using Prinevia.Common.Data;
using Prinevia.Common.Business;
using Prinevia.EasyWork.Business.Models;
using Prinevia.EasyWork.Business.Repositories;

namespace Prinevia.EasyWork.Business.Services {
    public class ArtikelService
    {
        /// <summary>
        /// NHibernate factory, used for every entity load and SaveOrUpdate in this class.
        /// </summary>
        private ISessionFactory _sessionFactory;
        private IDbSessionFactory _dbsf;

        public ArtikelService( ISessionFactory sessionFactory, IDbSessionFactory dbSessionFactory )
        {
            _sessionFactory = sessionFactory;
            _dbsf = dbSessionFactory;
        }

        /// <summary>
        /// The repository is bound to a session that is disposed on return, so the article is no
        /// longer attached to it; changes must be written back through SaveArtikel or
        /// SaveArtikelgegevens, which open fresh sessions.
        /// </summary>
        public ArtikelStam GetArtikel( int internArtikelnr )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                ArtikelStamRepository repo = new ArtikelStamRepository( session );
                return repo.GetArtikel( internArtikelnr );
            }
        }

        public ArtikelStam GetArtikel( string artikelnr )
        {
            // Null, empty or whitespace-only numbers return null without querying the database.
            if ( string.IsNullOrWhiteSpace( artikelnr ) )
                return null;

            using ( ISession session = _sessionFactory.OpenSession() ) {
                var query = session.CreateQuery("from ArtikelStam a where a.art_Artikelnr = :artikelnr");
                query.SetParameter( "artikelnr", artikelnr );
                // Article numbers are unique only per group (see IsArtikelArtikelgroepUniek), so
                // several rows can match; the query has no ordering, and the first row the
                // database returns is taken.
                return query.List<ArtikelStam>().FirstOrDefault();
            }
        }
        public ArtikelgroepStam GetArtikelgroep( int artikelgroep )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                var query = session.CreateQuery( "from ArtikelgroepStam g where g.artg_Artikelgroep = :artikelgroep" );
                query.SetParameter( "artikelgroep", artikelgroep );
                // SingleOrDefault gives null when no group matches and throws
                // InvalidOperationException when more than one does.
                return query.List<ArtikelgroepStam>().SingleOrDefault<ArtikelgroepStam>();
            }
        }

        public ArtikelVrrdGeg GetArtikelVoorraad( int filiaalnr, int internArtikelnr )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                var query = session.CreateQuery( "from ArtikelVrrdGeg v where v.avr_Filiaalnr = :filiaalnr and v.avr_InternArtikelnr = :internArtikelnr" );                
                query.SetParameter( "filiaalnr", filiaalnr );
                query.SetParameter( "internArtikelnr", internArtikelnr );
                // At most one stock row is expected per branch and article; none gives null, and
                // duplicates make SingleOrDefault throw.
                return query.List<ArtikelVrrdGeg>().SingleOrDefault<ArtikelVrrdGeg>();
            }
        }

        /// <summary>
        /// On any failure the error is traced, the transaction is rolled back and the exception is
        /// rethrown to the caller.
        /// </summary>
        public ArtikelVrrdGeg CreateArtikelVoorraad( short filiaalnr, int internArtikelnr ) {

            // Declared outside the try block so the saved object can still be returned after the
            // finally block has closed the session.
            ArtikelVrrdGeg avrg = null;
            ISession session = null;
            ITransaction trans = null;
            try {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();
                avrg = new ArtikelVrrdGeg();
                avrg.avr_Filiaalnr = filiaalnr;
                // Only the two key fields are set; all other stock columns keep the defaults of a
                // new ArtikelVrrdGeg.
                avrg.avr_InternArtikelnr = internArtikelnr;
                session.Save( avrg );
                trans.Commit();
            } catch ( Exception ex ) {
                Trace.WriteLine( ex.Message );
                // trans is still null when OpenSession or BeginTransaction itself threw, and in
                // that case there is nothing to roll back.
                if ( trans != null )
                    trans.Rollback();
                throw;
            } finally {
                // Runs on success and failure alike, so the session is always closed and the
                // returned object is detached.
                if ( session != null)
                    session.Close();
            }
            return avrg;
        }


        public ArtikelInkoop GetArtikelInkoop( int internArtikelnr, int levnr )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                var query = session.CreateQuery( "from ArtikelInkoop v where v.arti_InternArtikelnr = :internArtikelnr and v.arti_Levnr = :levnr" );
                query.SetParameter( "internArtikelnr", internArtikelnr );
                query.SetParameter( "levnr", levnr );
                // One purchase record per article and supplier is expected; a duplicate makes
                // SingleOrDefault throw.
                return query.List<ArtikelInkoop>().SingleOrDefault<ArtikelInkoop>();
            }
        }

        /// <summary>
        /// Same error handling as CreateArtikelVoorraad: failures are traced and rolled back, and
        /// the exception is rethrown.
        /// </summary>
        public ArtikelInkoop CreateArtikelInkoop( int internArtikelnr, int levnr, string artikelnr, int artikelgroep )
        {
            ArtikelInkoop artinkoop = null;
            ISession session = null;
            ITransaction trans = null;
            try {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();
                artinkoop = new ArtikelInkoop();
                artinkoop.arti_InternArtikelnr = internArtikelnr;
                artinkoop.arti_Levnr = levnr;
                // The artikelnr and artikelgroep arguments end up in the supplier-specific fields
                // arti_ArtikelnrLev and arti_ArtikelgroepLev, not in the article's own number and
                // group.
                artinkoop.arti_ArtikelnrLev = artikelnr;
                artinkoop.arti_ArtikelgroepLev = artikelgroep;
                session.Save( artinkoop );
                trans.Commit();
            } catch ( Exception ex ) {
                Trace.WriteLine( ex.Message );
                if ( trans != null )
                    trans.Rollback();
                throw;
            } finally {
                if ( session != null )
                    session.Close();
            }
            return artinkoop;
        }

        public void DeleteArtikelInkoop( int internArtikelnr, int levnr )
        {
            // Raw SQL delete: the internal article number binds to @p0 and the supplier number to
            // @p1. No matching row is simply zero rows affected, not an error.
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                string sqlDelArtinkoop = @"
DELETE  FROM ArtikelInkoop
WHERE   (arti_InternArtikelnr = @p0) AND (arti_Levnr = @p1)
";
                dbSession.ExecuteNonQuery( sqlDelArtinkoop, internArtikelnr, levnr );
            }
        }


        /// <summary>
        /// Builds a map from supplier number to relation name by joining the article's purchase
        /// rows through RelLeveranciers to Relaties. Suppliers without a matching Relaties row are
        /// dropped by the inner joins.
        /// </summary>
        public Dictionary<int,string> GetArtikelInkoopLeveranciers( int internArtikelnr )
        {
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                string sql = @"
SELECT        ArtikelInkoop.arti_Levnr, Relaties.rel_Naam
FROM            ArtikelInkoop INNER JOIN
                          RelLeveranciers ON ArtikelInkoop.arti_Levnr = RelLeveranciers.lev_Leveranciernr INNER JOIN
                          Relaties ON RelLeveranciers.lev_Relatienr = Relaties.rel_InternRelatienr
WHERE        (ArtikelInkoop.arti_InternArtikelnr = @p0)
        ";
                var dict = new Dictionary<int,string>();
                DataTable data = dbSession.GetDataTable( sql, internArtikelnr );
                foreach ( DataRow row in data.Rows ) {
                    // Dictionary.Add throws ArgumentException if the same supplier number appears
                    // twice in the result.
                    dict.Add( Convert.ToInt32( row["arti_Levnr"] ), row["rel_Naam"].ToString() );
                }
                return dict;
            }
        }

        /// <summary>
        /// Only a group number above zero is stored on the article, so the -1 from the
        /// parameterless overload leaves the group unset. The raw number, -1 included, is still
        /// handed to VulMetArtikelStandaard for the defaults lookup.
        /// </summary>
        public ArtikelStam CreateArtikel(int internArtikelGroepnr)
        {
            
            ArtikelStam artikel = null;
            ISession session = null;
            ITransaction trans = null;
            try {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();
                artikel = new ArtikelStam();
                if ( internArtikelGroepnr > 0 )
                    artikel.art_Artikelgroep = internArtikelGroepnr;

                // VulMetArtikelStandaard reads through its own IDbSession, so this defaults lookup
                // is not part of the NHibernate transaction opened above.
                VulMetArtikelStandaard( artikel, internArtikelGroepnr );

                session.Save( artikel );
                var bdrRepo = new BdrnaamRepository( session );
                // Stock rows are built after Save so they carry the article's identifier as it
                // stands after saving. One row is added for each branch that GetAlleFilialen
                // returns.
                foreach ( var filiaal in bdrRepo.GetAlleFilialen() ) {
                    var avrg = new ArtikelVrrdGeg {
                        avr_Filiaalnr = filiaal.bdr_Filiaalnr,
                        avr_InternArtikelnr = artikel.art_InternArtikelnr
                    };
                    session.Save( avrg );
                } 
                
                // The article and all its stock rows are committed together, so a failure on any
                // branch row leaves none of them stored.
                trans.Commit();

            } catch ( Exception ex ) {
                // Errors are traced, rolled back and rethrown to the caller.
                Trace.WriteLine( ex.Message );
                if ( trans != null )
                    trans.Rollback();
                throw;
            } finally {
                if ( session != null )
                    session.Close();
            }

            return artikel;

        }
        public ArtikelStam CreateArtikel() {
            // -1 is not above zero, so no group is assigned.
            return CreateArtikel(-1);
        }

        public void SaveArtikel( ArtikelStam artikel )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                // With no explicit transaction, the Flush is what sends the insert or update to
                // the database before the session is disposed.
                session.SaveOrUpdate( artikel );
                session.Flush();
            }
        }

        /// <summary>
        /// Copies the group's default values from ArtikelStandaard onto the article one field by
        /// field. Fields not listed here, such as the article number and group, are left as they
        /// are.
        /// </summary>
        public void VulMetArtikelStandaard( ArtikelStam artikel, int internArtikelGroepnr )
        {
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                ArtikelStandaard artikelStandaard = ArtikelStandaard.GetByArtikelgroep( dbSession, internArtikelGroepnr );

                // When no standard exists for the group, or the article is null, the article is
                // left unchanged; the lookup query has already run by then.
                if ( artikelStandaard != null) {
                    if ( artikel == null )
                        return;
                    artikel.art_Actief = artikelStandaard.arts_Actief;
                    artikel.art_Barcode = artikelStandaard.arts_Barcode;
                    artikel.art_BeperktHoudbaar = artikelStandaard.arts_BeperktHoudbaar;
                    artikel.art_BestelBlokkade = artikelStandaard.arts_BestelBlokkade;
                    artikel.art_Breedte = artikelStandaard.arts_Breedte;
                    artikel.art_BTWCode = artikelStandaard.arts_BTWCode;
                    artikel.art_ConsignatieVoorraad = artikelStandaard.arts_ConsignatieVoorraad;
                    artikel.art_GeenAutUpdVerkoopprijs = artikelStandaard.arts_GeenAutUpdVerkoopprijs;
                    artikel.art_Gewicht = artikelStandaard.arts_Gewicht;
                    artikel.art_Herkomst_Artikel = artikelStandaard.arts_Herkomst_Artikel;
                    artikel.art_HoofdLevnr = artikelStandaard.arts_HoofdLevnr;
                    artikel.art_Hoogte = artikelStandaard.arts_Hoogte;
                    artikel.art_Kode_voorraad = artikelStandaard.arts_Kode_voorraad;
                    artikel.art_Kourantheidskode = artikelStandaard.arts_Kourantheidskode;
                    artikel.art_Lengte = artikelStandaard.arts_Lengte;
                    artikel.art_NietOpPrijslijstGarage = artikelStandaard.arts_NietOpPrijslijstGarage;
                    artikel.art_Prijseenheid = artikelStandaard.arts_Prijseenheid;
                    artikel.art_RetourBlokkade = artikelStandaard.arts_RetourBlokkade;
                    artikel.art_Sorteercode = artikelStandaard.arts_Sorteercode;
                    artikel.art_StatieGeld = artikelStandaard.arts_StatieGeld;
                    artikel.art_StatiegeldInternArtikelnr = artikelStandaard.arts_StatiegeldInternArtikelnr;
                    artikel.art_Verkoopblokkade = artikelStandaard.arts_Verkoopblokkade;
                    artikel.art_Verkoopeenheid = artikelStandaard.arts_Verkoopeenheid;
                    artikel.art_Verpakkingseenheid = artikelStandaard.arts_Verpakkingseenheid;
                    artikel.art_Verwbijdr = artikelStandaard.arts_Verwbijdr;
                    artikel.art_VerwbijdrInternArtikelnr = artikelStandaard.arts_VerwbijdrInternArtikelnr;
                }
            }

        }

        public void SaveArtikelInkoop( ArtikelInkoop artikelInkoop )
        {
            using ( ISession session = _sessionFactory.OpenSession() ) {
                session.SaveOrUpdate( artikelInkoop );
                // Same pattern as SaveArtikel: SaveOrUpdate plus Flush, with no transaction.
                session.Flush();
            }
        }

        /// <summary>
        /// Works in two steps. The article and the optional purchase record are saved in one
        /// NHibernate transaction, and then four stock fields are updated with raw SQL in a
        /// separate session after that commit.
        /// </summary>
        public void SaveArtikelgegevens( ArtikelStam artikel, ArtikelgroepStam artikelgroep, ArtikelVrrdGeg artikelvoorraad, ArtikelInkoop artikelinkoop )
        {
            ISession session = null;
            ITransaction trans = null;

            try {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();
                session.SaveOrUpdate( artikel );
                // A null purchase record is skipped, so callers can save the article alone.
                if ( artikelinkoop != null )
                    session.SaveOrUpdate( artikelinkoop );
                trans.Commit();
            } catch ( Exception ex ) {
                if ( trans != null )
                    trans.Rollback();
                throw ex;
            } finally {
                if ( session != null )
                    session.Close();
            }

            // This update runs only after the commit above. If it fails, the article changes stay
            // committed. A null artikelvoorraad fails here too, because it is dereferenced when
            // the parameters are built.
            string sql = @"
        UPDATE [dbo].[ArtikelVrrdGeg]
        SET
	        [avr_PickingLocatieArtikel] = @avr_PickingLocatieArtikel,
	        [avr_BestelBlokkade] = @avr_BestelBlokkade,
	        [avr_Minimaal] = @avr_Minimaal,
	        [avr_Maximaal] = @avr_Maximaal
        WHERE 
	        [avr_Filiaalnr] = @avr_Filiaalnr 
        AND 
	        [avr_InternArtikelnr] = @avr_InternArtikelnr";
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                // Uses named parameters through DataCommand instead of the positional @p0 style.
                // When no stock row matches the branch and article, zero rows are updated and
                // nothing is inserted.
                DataCommand cmd = DataCommand.Create( sql );
                cmd.AddParameter( "avr_Filiaalnr", artikelvoorraad.avr_Filiaalnr );
                cmd.AddParameter( "avr_InternArtikelnr", artikelvoorraad.avr_InternArtikelnr );
                cmd.AddParameter( "avr_PickingLocatieArtikel", artikelvoorraad.avr_PickingLocatieArtikel );
                cmd.AddParameter( "avr_BestelBlokkade", artikelvoorraad.avr_BestelBlokkade );
                cmd.AddParameter( "avr_Minimaal", artikelvoorraad.avr_Minimaal );
                cmd.AddParameter( "avr_Maximaal", artikelvoorraad.avr_Maximaal );                
                dbSession.ExecuteNonQuery( cmd );
            }

        }

        public void DeleteArtikel( int internArtikelnr )
        {
            // A non-empty message means the article is still referenced or holds stock; that
            // message is thrown as is and nothing is deleted.
            string result = CheckArtikelMagWeg( internArtikelnr );
            if ( !string.IsNullOrEmpty( result ) )
                throw new Exception( result );

            // Dependent tables come first and Artikelstam last, so the master row goes only after
            // every listed row keyed on the article. ArtWijzInSeriePrijs rows are removed whether
            // the article is the old or the new article in them.
            List<string> sqls = new List<string>() {
                "DELETE FROM ArtikelSticker WHERE (as_InternArtikelnr = @p0)",
                "DELETE FROM ArtikelVrrdLeverancier WHERE (avl_InternArtikelnummer = @p0)",
                "DELETE FROM ArtWijzInSeriePrijs WHERE (awsp_InternArtikelnr = @p0) OR (awsp_InternArtikelnrNieuw = @p0)",
                "DELETE FROM Banden WHERE (bndn_InternArtikelnr = @p0)",
                "DELETE FROM KortInkoopActie WHERE (ikka_InternArtikelnr = @p0)",
                "DELETE FROM KortInkoopKond WHERE (kik_InternArtikelnr = @p0)",
                "delete from ArtikelVrrdgeg where avr_InternArtikelnr = @p0",
                "delete from ArtikelInkoop where arti_InternArtikelnr = @p0",
                "delete from KortVerkActie where vkka_InternArtikelnr = @p0",
                "delete from KortVerkKond where vkk_InternArtikelnr = @p0",
                "delete from KortVerkStaffel where vkks_InternArtikelnr = @p0",
                "delete from Artikelstam where art_InternArtikelnr = @p0"
            };

            // All deletes share one transaction; if any one of them fails, everything is rolled
            // back and the error is rethrown with a Dutch message prefixed.
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                try {
                    dbSession.BeginTransaction();
                    foreach ( string sql in sqls ) {
                        dbSession.ExecuteNonQuery( sql, internArtikelnr );
                    }
                    dbSession.Transaction.Commit();
                } catch ( Exception ex ) {
                    dbSession.Transaction.Rollback();
                    throw new Exception( string.Format( "De transactie voor het verwijderen is mislukt!\n{0}", ex.Message ), ex.InnerException );
                }


            }

        }
        /// <summary>
        /// Returns an empty string when the article can be deleted. Otherwise it returns a header
        /// line followed by one label line for each blocking table and, if stock remains, a stock
        /// line.
        /// </summary>
        private string CheckArtikelMagWeg( int internArtikelnr )
        {
            // Each entry pairs the label that is reported with a query that returns a row only
            // when that table still references the article.
            List<Tuple<string, string>> controlesList = new List<Tuple<string, string>>() {    new Tuple<string, string>( "- Artikelmutaties", "Select artm_InternArtikelnr from ArtikelMutaties where artm_InternArtikelnr = @p0" ), 
                                                                                                new Tuple<string, string>( "- Artikel voorraadlocaties", "Select artl_InternArtikelnr from ArtikelVrrdLoc where artl_InternArtikelnr = @p0" ),
                                                                                                new Tuple<string, string>( "- Bestelorder", "Select bod_InternArtikelnr from BestelorderDetail where bod_InternArtikelnr = @p0" ),
                                                                                                new Tuple<string, string>( "- Diverse artikel tussentabel", "Select diva_InternArtikelnr from Divart where diva_InternArtikelnr = @p0" ),
                                                                                                new Tuple<string, string> ("- Gip aanpasprogramma (in behandeling)", "Select gapd_InternArtikelnr from GipAanpasDetail where gapd_InternArtikelnr = @p0"),
                                                                                                new Tuple<string, string> ("- Gip aanpasprogramma (historie)", "Select gapdh_InternArtikelnr from GipAanpasDetailHist where gapdh_InternArtikelnr = @p0"), 
                                                                                                new Tuple<string, string> ("- Opgeslagen order", "Select od_InternArtikelnr from orderDetail where od_InternArtikelnr = @p0"),
                                                                                                new Tuple<string, string> ("- Pakbon", "Select opbd_InternArtikelnr from orderpbDetail where opbd_InternArtikelnr = @p0"),
                                                                                                new Tuple<string, string> ("- Opgeslagen Goederenontvangst", "Select goed_InternArtikelnr from GoedOntDetail where goed_InternArtikelnr = @p0"),
                                                                                                new Tuple<string, string> ("- Opgeslagen voorraadcorrectie", "Select vcd_InternArtikelnr from VoorCorDetail where vcd_InternArtikelnr = @p0"),
                                                                                                new Tuple<string, string> ("- Backorder", "SELECT bood_InternArtikelnr FROM OrderBODetail WHERE (bood_InternArtikelnr = @p0)"),
                                                                                                new Tuple<string, string> ("- Subregels order", "SELECT ods_InternArtikelnr FROM OrderDetailSub WHERE (ods_InternArtikelnr = @p0)"),
                                                                                                new Tuple<string, string> ("- Samengesteld artikel", "SELECT sgad_InternArtikelnr FROM SamengesteldArtikelDetail WHERE (sgad_InternArtikelnr = @p0)")};

            StringBuilder sb = new StringBuilder();
            using ( IDbSession dbsession = _dbsf.OpenSession() ) {
                foreach ( Tuple<string, string> t in controlesList ) {
                    // Existence alone counts: any first row appends the label. For example, hits
                    // in BestelorderDetail and orderDetail add "- Bestelorder" and "- Opgeslagen
                    // order".
                    if ( dbsession.GetFirstDataRow( t.Item2, internArtikelnr ) != null )
                        sb.AppendLine( t.Item1 );
                }
            }
            // The stock check opens its own session after the first one has been disposed.
            if ( GetVoorraadAanwezig(internArtikelnr) )
                sb.AppendLine( "- Bestelde-, Gereserveerde- Of Technischevoorraad Is aanwezig..." );

            if ( sb.Length > 0 )
                return "Dit artikel kan niet worden verwijderd omdat het nog voorkomt In de volgende bestanden:\n" + sb.ToString();
            else
                return string.Empty;

        }

        /// <summary>
        /// Adds up the absolute values of the technical, ordered, reserved and backorder stock over
        /// all branches of the article. Example: technical stock of -3 in one branch and +3 in
        /// another gives 6, so stock counts as present, where a plain sum would give 0.
        /// </summary>
        public bool GetVoorraadAanwezig(int internArtikelnr)
        {
            using ( var dbs = _dbsf.OpenSession() ) {
                string sql = @"
        SELECT    avr_InternArtikelnr, SUM(ABS(avr_Technisch)) + SUM(ABS(avr_BesteldeVoorraad)) + SUM(ABS(avr_GereserveerdeVoorraad)) + SUM(ABS(avr_Backorder)) AS Voorraadgetal
        FROM      ArtikelVrrdGeg 
        WHERE     avr_InternArtikelnr = @p0
        GROUP BY  avr_InternArtikelnr
        ";
                var row = dbs.GetFirstDataRow( sql, internArtikelnr );
                // An article with no stock rows returns no row, which counts as no stock.
                if (row != null &&  Convert.ToInt32( row["Voorraadgetal"] ) > 0)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// True when no other article, meaning one with a different internal number, has the same
        /// article number in the same group. Excluding the article's own internal number lets an
        /// existing article pass the check against itself while it is being edited.
        /// </summary>
        public bool IsArtikelArtikelgroepUniek(int internArtikelnr, string artikelnr, int artikelgroep)
        {
            using ( IDbSession dbSession = _dbsf.OpenSession() ) {
                string sql = @"
SELECT        art_InternArtikelnr
FROM            ArtikelStam
WHERE        (art_InternArtikelnr <> @p0) AND (art_Artikelnr = @p1) AND (art_Artikelgroep = @p2)
        ";

                return dbSession.GetFirstDataRow( sql, internArtikelnr, artikelnr, artikelgroep ) == null;
            }
        }

    }
}
