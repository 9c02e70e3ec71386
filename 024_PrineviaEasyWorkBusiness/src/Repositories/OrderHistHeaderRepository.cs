/*
 * Counts invoice headers in OrderHistHeader for one customer number, using native SQL.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class OrderHistHeaderRepository : BaseRepository
    {

        public OrderHistHeaderRepository(ISession session) : base(session)
        {

        }
        /**
         * Geeft het aantal facturen voor een klant.
         */
        public int GetAantalFacturenVoorKlant(int klantnr)
        {
            String sql = "SELECT COUNT(*) FROM OrderHistHeader WHERE (ohh_Klantnr = :klantnr)";
            // COUNT(*) yields one row in every case, so a customer with no invoices gives 0 rather
            // than null.
            return Session.CreateSQLQuery(sql).SetInt32("klantnr", klantnr).UniqueResult<int>();
        }

    }
}
