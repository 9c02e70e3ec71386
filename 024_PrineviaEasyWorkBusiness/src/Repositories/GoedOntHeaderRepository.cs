/*
 * Counts goods-receipt headers for one supplier number with a native SQL query on the
 * GoedOntHeader table.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class GoedOntHeaderRepository : BaseRepository
    {

        public GoedOntHeaderRepository(ISession session) : base(session)
        {

        }
        /**
         * Geeft het aantal goederenontvangsten voor een leverancier.
         */
        public int GetAantalGoederenOntvangstenVoorLeverancier(int levnr)
        {
            String sql = ("SELECT COUNT(*) FROM GoedOntHeader WHERE (goe_Levnr = :levnr)");
            // COUNT(*) always yields exactly one row, so the result is 0 when nothing matches.
            return Session.CreateSQLQuery(sql).SetInt32("levnr", levnr).UniqueResult<int>();
        }

    }
}
