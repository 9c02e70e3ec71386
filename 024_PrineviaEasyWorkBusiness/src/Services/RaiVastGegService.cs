/*
 * Reads and stores the RaiVastGeg record that belongs to a supplier, looked up either by supplier
 * number or by EAN number. Each call uses its own NHibernate session from the constructor's
 * factory. Create and save run inside a transaction that is committed before the session closes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using NHibernate;
using Prinevia.EasyWork.Business.Models;

namespace Prinevia.EasyWork.Business.Services
{
    public class RaiVastGegService
    {
        private ISessionFactory _sessionFactory;

        public RaiVastGegService(ISessionFactory sessionFactory)
        {
            _sessionFactory = sessionFactory;
        }

        public RaiVastGeg GetRaiVastGeg(int leveranciernr)
        {
            // Supplier number 0 returns null without running a query.
            if (leveranciernr == 0) return null;

            using (ISession session = _sessionFactory.OpenSession())
            {
                IQuery query = session.CreateQuery("from RaiVastGeg g where g.rai_Leveranciernr = :leveranciernr");
                query.SetParameter("leveranciernr", leveranciernr);
                // SingleOrDefault returns null when no record matches and throws when more than
                // one record matches.
                return query.List<RaiVastGeg>().SingleOrDefault();
            }
        }

        public RaiVastGeg GetRaiVastGegByEAN(string eannr)
        {
            // A null or empty EAN returns null without running a query.
            if (string.IsNullOrEmpty(eannr)) return null;

            using (ISession session = _sessionFactory.OpenSession())
            {
                IQuery query = session.CreateQuery("from RaiVastGeg g where g.rai_EANnr = :eannr");
                query.SetParameter("eannr", eannr);
                return query.List<RaiVastGeg>().SingleOrDefault();
            }
        }

        /// <summary>
        /// Inserts a record that holds only the supplier number and returns that number; on failure
        /// the transaction is rolled back and the exception is thrown on.
        /// </summary>
        public int CreateRaiVastGeg(int leveranciernr)
        {
            ISession session = null;
            ITransaction trans = null;
            try
            {
                session = _sessionFactory.OpenSession();
                trans = session.BeginTransaction();

                RaiVastGeg rvg = new RaiVastGeg() { rai_Leveranciernr = leveranciernr };
                session.Save(rvg);
                trans.Commit();

                return leveranciernr;
            }
            catch (Exception ex)
            {
                if (trans != null) trans.Rollback();
                throw ex;
            }
            finally
            {
                if (session != null) session.Close();
            }
        }

        /// <summary>
        /// SaveOrUpdate inserts or updates rvg depending on whether NHibernate treats it as new.
        /// </summary>
        public void SaveRaiVastGeg(RaiVastGeg rvg)
        {
            using (ISession session = _sessionFactory.OpenSession())
            {
                using (ITransaction trans = session.BeginTransaction())
                {
                    session.SaveOrUpdate(rvg);
                    trans.Commit();
                }
            }
        }
    }
}
