/*
 * Reads the single record of AVastGeg through an NHibernate criteria query limited to one row.
 * GetVasteGegevens returns null when the table is empty.
 */
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class AVastGegRepository : BaseRepository
    {

        public AVastGegRepository(ISession session) : base(session)
        {

        }


        public AVastGeg GetVasteGegevens()
        {
            return Session.CreateCriteria<AVastGeg>().SetMaxResults(1).List<AVastGeg>().FirstOrDefault();
        }
    }
}
