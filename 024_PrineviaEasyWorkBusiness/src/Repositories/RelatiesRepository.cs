/*
 * Fetches or deletes one Relaties row by its internal relation number.
 */
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class RelatiesRepository : BaseRepository
    {

        public RelatiesRepository(ISession session) : base(session)
        {

        }

        public Relaties GetRelatie(int relatienr)
        {
            // Returns null when no relation has this number, and throws if several do.
            return Session.QueryOver<Relaties>().Where(r => r.rel_InternRelatienr == relatienr).SingleOrDefault();
        }

        public void VerwijderRelatie(int relatienr)
        {
            // The delete is native SQL, so a Relaties object already loaded in this session stays
            // in it unchanged.
            String sql = "DELETE FROM Relaties WHERE (rel_InternRelatienr = :relatienr)";
            Session.CreateSQLQuery(sql).SetInt32("relatienr", relatienr).ExecuteUpdate();
        }

    }
}
