/*
 * Counts purchase order headers for one supplier number with a native SQL query on the
 * BestelOrderHeader table.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class BestelOrderHeaderRepository : BaseRepository
    {

        public BestelOrderHeaderRepository(ISession session) : base(session)
        {

        }
        /**
         * Geeft het aantal inkooporders voor een leverancier.
         */
        public int GetAantalOrdersVoorLeverancier(int levnr)
        {
            String sql = "SELECT COUNT(*) FROM BestelOrderHeader WHERE (bo_Levnr = :levnr)";
            // COUNT(*) always yields exactly one row, so UniqueResult returns 0 when the supplier
            // has no orders.
            return Session.CreateSQLQuery(sql).SetInt32("levnr", levnr).UniqueResult<int>();
        }

    }
}
