/*
 * Counts packing-slip headers in OrderPBHeader for one customer number with native SQL.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class OrderPBHeaderRepository : BaseRepository
    {

        public OrderPBHeaderRepository(ISession session) : base(session)
        {

        }

        /**
         * Geeft het aantal pakbonnen voor een klant.
         */
        public int GetAantalPakbonnenVoorKlant(int klantnr)
        {
            String sql = "SELECT COUNT(*) FROM OrderPBHeader WHERE (opbh_Klantnr = :klantnr)";
            // COUNT(*) always returns a single row, so the result is 0 when no packing slip
            // matches.
            return Session.CreateSQLQuery(sql).SetInt32("klantnr", klantnr).UniqueResult<int>();
        }

    }
}
