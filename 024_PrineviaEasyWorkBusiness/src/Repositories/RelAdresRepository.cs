/*
 * Reads and deletes the RelAdres addresses that belong to one relation number.
 */
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class RelAdresRepository : BaseRepository
    {

        public RelAdresRepository(ISession session) : base(session)
        {

        }

        /**
         * Geeft alle adressen voor een relatie.
         */
        public IList<RelAdres> GetAdressen(int relatienr)
        {
            // Returns an empty list, not null, when the relation has no addresses.
            return Session.QueryOver<RelAdres>().Where(r => r.adr_Relatienr == relatienr).List();
        }

        /**
         * Verwijder alle adressen voor een gegeven relatie.
         */
        public void VerwijderAdressen(int relatienr)
        {
            String sql = "DELETE FROM RelAdres WHERE (adr_Relatienr = :relatienr)";
            // The delete runs straight against the table as SQL, so RelAdres objects already
            // loaded in this session are not changed by it.
            Session.CreateSQLQuery(sql).SetInt32("relatienr", relatienr).ExecuteUpdate();
        }


    }
}
