/*
 * Reads, creates, saves and deletes supplier records with their relation and address rows through
 * NHibernate. Each method uses its own short-lived session from the constructor's factory. It
 * follows the same pattern as the customer service, but a new supplier gets three addresses.
 * Before a delete, CheckMagWeg counts references to the supplier number in booking-line tables,
 * and through CheckVeldKomtVoor in a fixed list of other tables, and collects one line per table
 * that still uses it. Any such line blocks the delete, and the collected list becomes the
 * exception message.
 */
using System;
using System.Collections.Generic;
using NHibernate;
using NHibernate.Criterion;
using Prinevia.EasyWork.Business.Exceptions;
using Prinevia.EasyWork.Business.Models;
using Prinevia.EasyWork.Business.Repositories;

namespace Prinevia.EasyWork.Business.Services
{
    public class LeverancierService
    {
        private ISessionFactory _sessionFactory;

        public LeverancierService(ISessionFactory sessionFactory)
        {
            _sessionFactory = sessionFactory;
        }

        public RelLeveranciers GetLeverancier(int leveranciernr)
        {
            // A supplier number of 0 returns null without opening a session; GetRelatie does the
            // same for relation number 0.
            if (leveranciernr == 0) return null;

            using (ISession session = _sessionFactory.OpenSession())
            {
                RelLeveranciersRepository levRepo = new RelLeveranciersRepository(session);
                return levRepo.GetLeverancier(leveranciernr);
            }
        }

        public Relaties GetRelatie(int relatienr)
        {
            if (relatienr == 0) return null;

            using (ISession session = _sessionFactory.OpenSession())
            {
                RelatiesRepository relRepo = new RelatiesRepository(session);
                return relRepo.GetRelatie(relatienr);
            }
        }

        public IList<RelAdres> GetAdressen(int relatienr)
        {
            using (ISession session = _sessionFactory.OpenSession())
            {
                RelAdresRepository adresRepo = new RelAdresRepository(session);
                return adresRepo.GetAdressen(relatienr);
            }
        }

        /// <summary>
        /// Called with no argument or with any number below 1, it takes the next free supplier
        /// number from the repository, and it returns the number actually used.
        /// </summary>
        public int CreateLeverancier(int leveranciernr = -1)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                RelLeveranciersRepository relLevRepo = new RelLeveranciersRepository(session);
                if (leveranciernr < 1)
                    leveranciernr = relLevRepo.GetNextLeveranciernr();

                Relaties Relatie = new Relaties()
                {
                    rel_Naam = "Nieuw"
                };
                // Saved first so that its rel_InternRelatienr is available for lev_Relatienr and
                // for the three addresses.
                session.Save(Relatie);

                RelLeveranciers Leverancier = new RelLeveranciers();

                Leverancier.lev_GUID = Guid.NewGuid();
                Leverancier.lev_Leveranciernr = leveranciernr;
                Leverancier.lev_Relatienr = Relatie.rel_InternRelatienr;
                Leverancier.lev_ValutaIsoCode = "EUR";
                Leverancier.lev_Actief = true;

                session.Save(Leverancier);

                // Creates address kinds 1, 2 and 3, with only kind 2 marked as standard.
                for (int i = 1; i <= 3; ++i)
                {
                    RelAdres Adres = new RelAdres()
                    {
                        adr_Relatienr = Relatie.rel_InternRelatienr,
                        adr_SoortAdres = (short)i,
                        adr_Standaard = (i == 2 ? (short)1 : (short)0)
                    };
                    session.Save(Adres);
                }
                trans.Commit();
                return leveranciernr;
            }
            catch (Exception ex)
            {
                // On failure the transaction is rolled back if it was started, and the exception
                // is thrown on to the caller.
                if (trans != null) trans.Rollback();
                throw ex;
            }
            finally
            {
                if (session != null) session.Close();
            }
        }

        /// <summary>
        /// Deletes all existing addresses of the relation and stores the two given addresses again,
        /// all in one transaction; errors come back as LeverancierException wrapping the cause.
        /// </summary>
        public void SaveLeveranciergegevens(RelLeveranciers leverancier, Relaties relatie, RelAdres vestigingsadres, RelAdres correspondentieadres)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                vestigingsadres.TmsCreate = new DateTime(1999, 1, 1);
                vestigingsadres.TmsUpdate = DateTime.Now;
                correspondentieadres.TmsCreate = new DateTime(1999, 1, 1);
                correspondentieadres.TmsUpdate = DateTime.Now;

                // The address keys are cleared so that both addresses are stored as new rows once
                // the old ones are removed.
                vestigingsadres.adr_InternAdresnr = 0;
                correspondentieadres.adr_InternAdresnr = 0;

                RelAdresRepository adresRepo = new RelAdresRepository(session);
                adresRepo.VerwijderAdressen(relatie.rel_InternRelatienr);

                session.SaveOrUpdate(leverancier);
                session.SaveOrUpdate(relatie);
                session.SaveOrUpdate(vestigingsadres);
                session.SaveOrUpdate(correspondentieadres);

                trans.Commit();
            }
            catch (Exception ex)
            {
                if (trans != null) trans.Rollback();
                throw new LeverancierException("Fout bij het opslaan van de leveranciergegevens.", ex);
            }
            finally
            {
                if (session != null) session.Close();
            }
        }


        public void VerwijderLeverancier(int levnr)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                string tekst = "";
                // A blocked delete throws with the table list from CheckMagWeg. The catch below
                // wraps it in the generic message, so the list ends up in InnerException.
                if (!CheckMagWeg(session, levnr, out tekst))
                {
                    throw new LeverancierException(tekst);
                }

                RelLeveranciersRepository relLevRepo = new RelLeveranciersRepository(session);
                RelLeveranciers lev = relLevRepo.GetLeverancier(levnr);
                session.Delete(lev);
                // Flush sends the supplier delete to the database before the addresses and the
                // relation that lev_Relatienr points to are removed.
                session.Flush();

                RelAdresRepository adresRepo = new RelAdresRepository(session);
                adresRepo.VerwijderAdressen(lev.lev_Relatienr);

                RelatiesRepository relRepo = new RelatiesRepository(session);
                relRepo.VerwijderRelatie(lev.lev_Relatienr);

                trans.Commit();
            }
            catch (Exception ex)
            {
                if (trans != null) trans.Rollback();
                throw new LeverancierException("Fout bij het verwijderen van de leverancier", ex);
            }
            finally
            {
                if (session != null) session.Close();
            }
        }

        /// <summary>
        /// Returns true when no table refers to the supplier. Otherwise tekst holds a heading
        /// followed by one line per table that refers to it.
        /// </summary>
        private bool CheckMagWeg(ISession session, int leveranciernr, out string tekst)
        {
            tekst = "";
            // The four booking-line tables count only rows with subkode 2, and the supplier number
            // is bound as an ANSI string parameter.
            if (session.CreateSQLQuery("SELECT COUNT(brf_Relatienr) FROM Boekregelsfakt WHERE brf_Relatienr = :value " +
                                        " and brf_Subkode = 2").SetAnsiString("value", leveranciernr.ToString()).UniqueResult<int>() > 0)
            {
                tekst += "- Boekregelsfakt\n";
            }
            if (session.CreateSQLQuery("SELECT COUNT(brf_Relatienr) FROM BoekregelsfaktHist WHERE brf_Relatienr = :value " +
                                        " and brf_Subkode = 2").SetAnsiString("value", leveranciernr.ToString()).UniqueResult<int>() > 0)
            {
                tekst += "- Boekregelsfakt historie\n";
            }
            if (session.CreateSQLQuery("SELECT COUNT(brs_Relatienr) FROM BoekregelsSub WHERE brs_Relatienr = :value " +
                                        " and brs_Subkode = 2").SetAnsiString("value", leveranciernr.ToString()).UniqueResult<int>() > 0)
            {
                tekst += "- Boekregels sub\n";
            }
            if (session.CreateSQLQuery("SELECT COUNT(brs_Relatienr) FROM BoekregelsSubHist WHERE brs_Relatienr = :value " +
                                        " and brs_Subkode = 2").SetAnsiString("value", leveranciernr.ToString()).UniqueResult<int>() > 0)
            {
                tekst += "- Boekregels sub historie\n";
            }
            // Each call adds its message line when the named column of the named table holds the
            // supplier number.
            CheckVeldKomtVoor(session, leveranciernr, "ArtikelgroepInkoop", "agi_Leverancier", "- Artikelgroep inkoop", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "ArtikelInkoop", "arti_Levnr", "- Artikel inkoop", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "ArtikelMutaties", "artm_Levernr", "- Artikelmutaties", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "ArtikelStam", "art_Hoofdlevnr", "- Artikelstam", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "ArtikelStandaard", "arts_Hoofdlevnr", "- Artikelstandaard", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "Bdrnaam", "bdr_Leveranciernr", "- Filiaalgegevens ", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "BestelOrderHeader", "bo_Levnr", "- Opgeslagen bestelorder", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "Crereg", "cmr_crednr", "- crediteuren sub administratie", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "DivArt", "diva_Leveranciernr", "- Diverse artikelen ", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "GoedontHeader", "goe_Levnr", "- Opgeslagen goederenontvangst", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "GoedontHistHeader", "goeh_Levnr", "- Historische goederenontvangst", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "RaiArtgroepLev", "agl_Leverancier", "- Rai artikelgroepen per leverancier", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "Raidetail", "raid_Leverancier", "- Rai detailregels", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "RaiHeader", "raih_Leverancier", "- Rai inleesprogramma ", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "RaiKortingkodes", "raik_Leverancier", "- Rai kortingkodes ", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "RaiLeveranciers", "rale_Leverancier", "- Rai leveranciers ", ref tekst);
            CheckVeldKomtVoor(session, leveranciernr, "RaiVastgeg", "rai_Leveranciernr", "- Rai vaste gegevens ", ref tekst);

            // Any appended line makes tekst non-blank. For example, a hit in ArtikelStam alone
            // gives the heading, a blank line and "- Artikelstam".
            if (tekst.Trim().Length > 0)
            {
                tekst = "Deze leverancier kan niet worden verwijdert omdat het nog voorkomt in de volgende bestanden:\n\n" + tekst;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Counts rows whose column equals id, bound as an ANSI string from id.ToString(), and
        /// appends melding and a newline to tekst when the count is not zero; COUNT on the column
        /// skips rows where that column is NULL.
        /// </summary>
        public void CheckVeldKomtVoor(ISession session, object id, string table, string veld, string melding, ref string tekst)
        {
            // Table and column names are wrapped in square brackets with every ']' doubled, so
            // each name stays one quoted identifier; a null name becomes an empty pair of
            // brackets.
            string kolom = "[" + (veld ?? "").Replace("]", "]]") + "]";
            string tabel = "[" + (table ?? "").Replace("]", "]]") + "]";
            if (session.CreateSQLQuery("SELECT COUNT(" + kolom + ") FROM " + tabel + " WHERE " + kolom + " = :id").SetAnsiString("id", id.ToString()).UniqueResult<int>() != 0)
            {
                tekst += melding + "\n";
            }
        }

        /// <summary>
        /// Inserts one address of the given kind without a transaction; kind 2 is flagged as
        /// standard.
        /// </summary>
        public void CreateAdres(int internRelatienr, int soortAdres)
        {
            ISession session = _sessionFactory.OpenSession();

            RelAdres Adres = new RelAdres()
            {
                adr_Relatienr = internRelatienr,
                adr_SoortAdres = (short)soortAdres,
                adr_Standaard = (soortAdres == 2 ? (short)1 : (short)0)
            };
            session.Save(Adres);
            session.Close();
        }

    }
}
