/*
 * Loads and saves purchase-order headers and their detail lines through NHibernate. Each call
 * opens its own session and disposes it on return, so the returned entities are detached.
 */
using System.Collections.Generic;
using System.Data;
using System.Linq;

using NHibernate;
using NHibernate.Linq;
using NHibernate.Mapping;
using NHibernate.Criterion;

using Prinevia.EasyWork.Business.Models;

namespace Prinevia.EasyWork.Business.Services
{
    /// <summary>
    /// Alle work-dingen die te maken hebben met bestelorder worden hier ondergebracht.
    /// Ook alle code referenties van bestelordermodule naar NHibernate-code gaat hierdoor en NIET naar de gebruikerscontrol.
    /// </summary>
    public class BestelOrderService
    {
        private ISessionFactory SessionFactory;
        public BestelOrderService( ISessionFactory sessionFactory)
        {
            SessionFactory = sessionFactory;
        }

        public BestelOrderHeader GetHeader( int filiaalnr, int ordernr )
        {
            using ( ISession session = SessionFactory.OpenSession() ) {
                // SingleOrDefault returns null when no header matches and throws when several
                // share the branch and order number.
                return session.QueryOver<BestelOrderHeader>().Where( b => b.bo_Filiaalnr == filiaalnr && b.bo_Ordernr == ordernr ).SingleOrDefault();
            }
        }

        public void SaveHeader( BestelOrderHeader bo )
        {
            using ( ISession session = SessionFactory.OpenSession() ) {
                session.SaveOrUpdate( bo );
                session.Flush();
            }
        }

        public IList<BestelOrderDetail> GetDetailRegels( int filiaalnr, int ordernr )
        {
            using ( ISession session = SessionFactory.OpenSession() ) {
                // Lines are returned in ascending line-number order.
                return session.QueryOver<BestelOrderDetail>().Where( b => b.bod_Filiaalnr == filiaalnr && b.bod_Ordernr == ordernr ).OrderBy( b => b.bod_Regelnr ).Asc.List();
            }
        }

        public void SaveDetailRegel( BestelOrderDetail bod)
        {
            using ( ISession session = SessionFactory.OpenSession() ) {
                // Update attaches an existing detached line; the Flush writes it before the
                // session closes.
                session.Update( bod );
                session.Flush();
            }
        }


    }
}
