/*
 * Counts sales order headers for one customer number with a native SQL query on the OrderHeader
 * table.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class OrderHeaderRepository : BaseRepository
    {

        public OrderHeaderRepository(ISession session) : base(session)
        {

        }
        /**
         * Geeft het aantal orders voor een klant.
         */
        public int GetAantalOrdersVoorKlant(int klantnr)
        {
            String sql = "SELECT COUNT(*) FROM OrderHeader WHERE (oh_Klantnr = :klantnr)";
            // COUNT(*) always returns one row, so a customer without orders gives 0.
            return Session.CreateSQLQuery(sql).SetInt32("klantnr", klantnr).UniqueResult<int>();
        }

    }
}
