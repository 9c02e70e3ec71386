/*
 * Reads, creates, saves and deletes customer records together with their relation and address rows
 * through NHibernate. Each method opens its own session from the factory passed to the constructor
 * and closes it before returning, so returned entities are no longer attached to a session.
 * Creation, saving and deletion each run in one transaction and roll back on failure. A new
 * customer gets a relation named "Nieuw" and two addresses, and a delete is refused while the
 * customer still has licence plates, open orders, invoices or packing slips.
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
    public class KlantService
    {
        private ISessionFactory _sessionFactory;

        public KlantService(ISessionFactory sessionFactory)
        {
            _sessionFactory = sessionFactory;
        }

        public RelKlanten GetKlant(int klantnr)
        {
            using (ISession session = _sessionFactory.OpenSession())
            {
                RelKlantenRepository klantenRepo = new RelKlantenRepository(session);
                return klantenRepo.GetKlant(klantnr);
            }
        }

        public Relaties GetRelatie(int relatienr)
        {
            using (ISession session = _sessionFactory.OpenSession())
            {
                RelatiesRepository relatiesRepo = new RelatiesRepository(session);
                return relatiesRepo.GetRelatie(relatienr);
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
        /// Inserts a single address of the given kind with no transaction; only kind 2 is flagged
        /// as the standard address, matching what CreateKlant creates.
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

        /// <summary>
        /// Returns the customer number used: any value below 1 is replaced by the repository's next
        /// free number before anything is saved.
        /// </summary>
        public int CreateKlant(int klantnr)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                RelKlantenRepository klantRepo = new RelKlantenRepository(session);
                AVastGegRepository avgRepo = new AVastGegRepository(session);

                if (klantnr < 1)
                    klantnr = klantRepo.GetNextKlantnr();

                Relaties Relatie = new Relaties()
                {
                    rel_Naam = "Nieuw"
                };
                // The relation is saved before the customer so that its rel_InternRelatienr can be
                // copied into kla_Relatienr and into the addresses.
                session.Save(Relatie);

                RelKlanten Klant = new RelKlanten();
                // Credit term, credit restriction and payment discount defaults for the new
                // customer are copied from the settings record the repository returns.
                AVastGeg vasteGegevens = avgRepo.GetVasteGegevens();

                Klant.kla_GUID = Guid.NewGuid();
                Klant.kla_Klantnr = klantnr;
                Klant.kla_Relatienr = Relatie.rel_InternRelatienr;
                Klant.kla_ValutaIsocode = "EUR";
                Klant.kla_Krediettermijn = vasteGegevens.cfg_KlantKrediettermijn;
                Klant.kla_KredietBeperkingPercentage = (decimal)vasteGegevens.cfg_KlantKredietBepPerc;
                Klant.kla_KredietBeperkingDagen = vasteGegevens.cfg_KlantKredietBepDagen;
                Klant.kla_BetalingskortingPercentage = (decimal)vasteGegevens.cfg_KlantBetalingsKortPerc;
                Klant.kla_BetalingskortingDagen = vasteGegevens.cfg_KlantBetalingsKortDagen;
                Klant.kla_Actief = true;

                session.Save(Klant);

                // Creates address kinds 1 and 2, with kind 2 as the standard one; these rows
                // commit or roll back together with the relation and the customer.
                for (int i = 1; i <= 2; ++i)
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
                return klantnr;
            }
            catch (Exception ex)
            {
                // Rollback runs only if BeginTransaction got as far as returning a transaction;
                // the caught exception is then thrown on to the caller.
                if (trans != null) trans.Rollback();
                throw ex;
            }
            finally
            {
                if (session != null) session.Close();
            }
        }

        /// <summary>
        /// Replaces the relation's addresses rather than updating them: all existing addresses are
        /// deleted and the two given addresses are inserted again.
        /// </summary>
        public void SaveKlantgegevens(RelKlanten klant, Relaties relatie, RelAdres vestigingsadres, RelAdres correspondentieadres)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                // Both addresses get a fixed creation timestamp and the current time as update
                // time, because they are written as fresh rows.
                vestigingsadres.TmsCreate = new DateTime(1999, 1, 1);
                vestigingsadres.TmsUpdate = DateTime.Now;
                correspondentieadres.TmsCreate = new DateTime(1999, 1, 1);
                correspondentieadres.TmsUpdate = DateTime.Now;

                // Clears the key of each address before it is inserted again after the old rows
                // have been removed.
                vestigingsadres.adr_InternAdresnr = 0;
                correspondentieadres.adr_InternAdresnr = 0;

                RelAdresRepository adresRepo = new RelAdresRepository(session);
                // The delete runs inside the same transaction, so if a later save fails the
                // rollback brings the old addresses back.
                adresRepo.VerwijderAdressen(relatie.rel_InternRelatienr);

                session.SaveOrUpdate(klant);
                session.SaveOrUpdate(relatie);
                session.Save(vestigingsadres);
                session.Save(correspondentieadres);

                trans.Commit();
            }
            catch (Exception ex)
            {
                if (trans != null) trans.Rollback();
                // Every failure, including one from the address delete, reaches the caller as
                // KlantException with the original exception inside.
                throw new KlantException("Fout bij het opslaan van de klantgegevens.", ex);
            }
            finally
            {
                if (session != null) session.Close();
            }
        }

        public void VerwijderKlant(int klantnr)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                // Each check throws before anything is deleted. The catch below wraps that
                // KlantException in the generic message, so the specific reason ends up in
                // InnerException.
                if (new KentekenRepository(session).GetAantalKentekensVoorKlant(klantnr) > 0)
                    throw new KlantException("Aan deze klant zijn kentekens gekoppeld. U kunt hem hierdoor niet verwijderen.");
                if (new OrderHeaderRepository(session).GetAantalOrdersVoorKlant(klantnr) > 0)
                    throw new KlantException("Deze klant heeft openstaande orders. U kunt hem hierdoor niet verwijderen.");
                if (new OrderHistHeaderRepository(session).GetAantalFacturenVoorKlant(klantnr) > 0)
                    throw new KlantException("Deze klant heeft bestaande facturen. U kunt hem hierdoor niet verwijderen.");
                if (new OrderPBHeaderRepository(session).GetAantalPakbonnenVoorKlant(klantnr) > 0)
                    throw new KlantException("Deze klant heeft bestaande pakbonnen. U kunt hem hierdoor niet verwijderen.");

                RelKlanten klant = new RelKlantenRepository(session).GetKlant(klantnr);
                session.Delete(klant);
                // Flush sends the customer delete to the database before the repositories remove
                // the addresses and the relation that kla_Relatienr points to.
                session.Flush();
                new RelAdresRepository(session).VerwijderAdressen(klant.kla_Relatienr);
                new RelatiesRepository(session).VerwijderRelatie(klant.kla_Relatienr);

                trans.Commit();
            }
            catch (Exception ex)
            {
                if (trans != null) trans.Rollback();
                throw new KlantException("Fout bij het verwijderen van de klant", ex);
            }
            finally
            {
                if (session != null) session.Close();
            }
        }
    }
}
