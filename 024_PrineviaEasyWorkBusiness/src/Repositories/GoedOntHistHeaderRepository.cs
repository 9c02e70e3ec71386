/*
 * Counts goods-receipt headers in the GoedOntHistHeader table for one supplier number, using
 * native SQL.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class GoedOntHistHeaderRepository : BaseRepository
    {

        public GoedOntHistHeaderRepository(ISession session) : base(session)
        {

        }

        /**
         * Geeft het aantal goederenontvangsten voor een leverancier.
         */
        public int GetAantalGoederenOntvangstenVoorLeverancier(int levnr)
        {
            String sql = ("SELECT COUNT(*) FROM GoedOntHistHeader WHERE (goeh_Levnr = :levnr)");
            // COUNT(*) returns a single row, so a supplier with no history rows gives 0.
            return Session.CreateSQLQuery(sql).SetInt32("levnr", levnr).UniqueResult<int>();
        }

    }
}
