/*
 * Fetches a supplier by number, proposes the next free supplier number, and lists the supplier
 * types.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class RelLeveranciersRepository : BaseRepository
    {

        public RelLeveranciersRepository(ISession session) : base(session)
        {

        }

        /**
         * Geeft de leverancier bij een bepaald leveranciersnr.
         */
        public RelLeveranciers GetLeverancier(int leveranciernr)
        {
            // Returns null when no supplier has this number, and throws when several do.
            return Session.QueryOver<RelLeveranciers>().Where(r => r.lev_Leveranciernr == leveranciernr).SingleOrDefault();
        }


        /**
         * Geeft het eerstvolgende niet gebruikte leveranciersnr.
         */
        public int GetNextLeveranciernr()
        {
            // Picks a lev_Leveranciernr + 1 for which no row exists yet; without ORDER BY, which
            // gap comes back is up to the database, so for numbers 1, 2 and 5 the result may be 3
            // or 6.
            string sql = (@"
        SELECT TOP 1
          lev_Leveranciernr + 1
        FROM RelLeveranciers
        WHERE NOT EXISTS (
          SELECT * FROM RelLeveranciers R
          WHERE R.lev_Leveranciernr = RelLeveranciers.lev_Leveranciernr + 1
        )");

            int? nextLeveranciernr = Session.CreateSQLQuery(sql).List<int?>().SingleOrDefault();

            // When the table is empty the query returns no row, SingleOrDefault gives null, and
            // numbering starts at 1.
            if (!nextLeveranciernr.HasValue)
            {
                nextLeveranciernr = 1;
            }

            return (int)nextLeveranciernr;
        }

        /**
         * Geeft alle leveranciersoorten in EasyWork
         */
        public IList<RelLeversrt> GetLeveranciersoorten()
        {
            // Supplier types are returned sorted by levs_Kodeleversrt.
            return Session.CreateQuery("from RelLeversrt r order by levs_Kodeleversrt").List<RelLeversrt>();
        }
    }

}
