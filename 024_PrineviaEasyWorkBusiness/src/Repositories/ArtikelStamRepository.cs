/*
 * Looks up one ArtikelStam by its internal article number with a parameterised HQL query.
 */
using Prinevia.EasyWork.Business.Models;
using NHibernate;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.EasyWork.Business.Repositories
{
    public class ArtikelStamRepository : BaseRepository
    {

        public ArtikelStamRepository(ISession session) : base(session)
        {

        }

        public ArtikelStam GetArtikel(int internArtikelnr)
        {
            var query = Session.CreateQuery("from ArtikelStam a where a.art_InternArtikelnr = :internArtikelnr");
            query.SetParameter<int>("internArtikelnr", internArtikelnr);
            // SingleOrDefault gives null when no article matches and throws when more than one row
            // matches.
            return query.List<ArtikelStam>().SingleOrDefault();
        }
    }
}
