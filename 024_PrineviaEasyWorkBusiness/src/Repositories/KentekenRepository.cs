/*
 * Looks up Kenteken records through QueryOver, either counting those tied to a customer number or
 * fetching one by its GUID.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using NHibernate.Criterion;
using System;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class KentekenRepository : BaseRepository
    {

        public KentekenRepository(ISession session) : base(session)
        {

        }

        /**
         * Geef het aantal kentekens dat is gekoppeld aan deze klant.
         */
        public int GetAantalKentekensVoorKlant(int klantnr)
        {
            // A row matches when the customer is its driver, owner or company; a row that matches
            // in several roles is still counted once.
            return Session.QueryOver<Kenteken>().Where(k => k.ken_Bestuurder == klantnr || k.ken_Eigenaar == klantnr || k.ken_Bedrijf == klantnr).RowCount();
        }

        public Kenteken GetByGuid(Guid kentekenGuid)
        {
            // Returns null when no row has this GUID, and throws if more than one row does.
            return Session.QueryOver<Kenteken>().Where(k => k.ken_GUID == kentekenGuid).SingleOrDefault();
        }

    }
}
