/*
 * Fetches a customer by number and proposes the next free customer number from the RelKlanten
 * table.
 */
using NHibernate;
using System.Collections.Generic;
using System.Linq;
using Prinevia.EasyWork.Business.Models;
using Prinevia.Common;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class RelKlantenRepository : BaseRepository
    {

        public RelKlantenRepository(ISession session) : base(session)
        {

        }

        /**
         * Geeft de klant bij een bepaald klantnr.
         */
        public RelKlanten GetKlant(int klantnr)
        {
            // Returns null when no customer has this number, and throws when several do.
            return Session.QueryOver<RelKlanten>().Where(r => r.kla_Klantnr == klantnr).SingleOrDefault();
        }

        /**
         * Geeft het eerstvolgende niet gebruikte klantnr.
         */
        public int GetNextKlantnr()
        {
            // The query returns a number one above an existing klantnr that has no row directly
            // after it; with no ORDER BY, which gap is returned is left to the database, so for
            // numbers 1, 2, 3 and 7 the result may be 4 or 8.
            string sql = (@"
        SELECT TOP 1
          kla_Klantnr + 1
        FROM RelKlanten
        WHERE NOT EXISTS (
          SELECT * FROM RelKlanten R
          WHERE R.kla_Klantnr = RelKlanten.kla_Klantnr + 1
        )");

            int? nextKlantnr = Session.CreateSQLQuery(sql).List<int?>().SingleOrDefault();

            // An empty table yields no row, so SingleOrDefault gives null and 1 becomes the first
            // number.
            if (!nextKlantnr.HasValue)
            {
                nextKlantnr = 1;
            }

            return (int)nextKlantnr;
        }



    }
}
