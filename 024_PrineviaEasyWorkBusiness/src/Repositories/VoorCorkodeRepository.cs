/*
 * Proposes a free correction code from the VoorCorkode table, using the same query pattern as the
 * customer and supplier numbering.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class VoorCorkodeRepository : BaseRepository
    {

        public VoorCorkodeRepository(ISession session) : base(session)
        {

        }

        public int GetBeschikbareCorrectieCode()
        {
            // Returns a voor_kode + 1 that has no row yet; which gap is chosen is up to the
            // database, so codes 1, 2 and 4 can give 3 or 5.
            string sql = (@"
        SELECT TOP 1
          voor_kode + 1
        FROM VoorCorkode
        WHERE NOT EXISTS (
          SELECT * FROM VoorCorkode R
          WHERE R.voor_kode = VoorCorkode.voor_kode + 1
        )");

            int? nextKode = Session.CreateSQLQuery(sql).List<int?>().SingleOrDefault();

            // An empty table returns no row, so the code falls back to 1.
            if (!nextKode.HasValue)
            {
                nextKode = 1;
            }

            return (int)nextKode;
        }

    }
}
