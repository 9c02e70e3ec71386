/*
 * Lists all customer types, sorted by their code.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class RelKlantsrtRepository : BaseRepository
    {

        public RelKlantsrtRepository(ISession session) : base(session)
        {

        }

        public IList<RelKlantsrt> GetKlantsoorten()
        {
            // The HQL orders by klas_Kodeklantsrt, so callers get the types in code order.
            return Session.CreateQuery("from RelKlantsrt r order by klas_Kodeklantsrt").List<RelKlantsrt>();
        }
    }
}
