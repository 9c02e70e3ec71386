/*
 * Hands out an available stock correction code by asking VoorCorkodeRepository, inside a session
 * that is opened from the constructor's factory and closed once the code is returned.
 */
using NHibernate;
using Prinevia.EasyWork.Business.Repositories;
using Prinevia.EasyWork.Business.Models;

namespace Prinevia.EasyWork.Business.Services
{
    public class VoorraadCorrectieService
    {
        #region Private variables
        private ISessionFactory SessionFactory;
        #endregion

        public VoorraadCorrectieService(ISessionFactory sessionFactory)
        {
            this.SessionFactory = sessionFactory;
        }

        public int GetBeschikbareCorrectieCode()
        {
            using (ISession session = SessionFactory.OpenSession())
            {
                VoorCorkodeRepository repo = new VoorCorkodeRepository(session);
                return repo.GetBeschikbareCorrectieCode();
            }
        }
    }
}
