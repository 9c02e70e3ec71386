/*
 * Loads every Bdrnaam record, meaning every company name or branch, through the session.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class BdrnaamRepository : BaseRepository
    {

        public BdrnaamRepository(ISession session) : base(session)
        {

        }
        /**
         * Haal alle bedrijfsnamen/filialenop in de database.
         */
        public List<Bdrnaam> GetAlleFilialen()
        {
            // The HQL has no filter, so all rows are loaded, and ToList copies the IList result
            // into a List.
            return Session.CreateQuery("from Bdrnaam").List<Bdrnaam>().ToList();
        }
    }
}
