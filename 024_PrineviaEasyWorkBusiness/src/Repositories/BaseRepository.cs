/*
 * Abstract base class that stores the NHibernate session handed in by the caller; subclasses run
 * all their queries through the protected Session field and never open or close it.
 */
using Prinevia.Common;
using Prinevia.EasyWork.Business.Models;
using Prinevia.QuickORM;
using NHibernate;
using System.Linq.Expressions;

namespace Prinevia.EasyWork.Business.Repositories
{
    public abstract class BaseRepository
    {
        protected ISession Session;

        public BaseRepository(ISession session)
        {
            Session = session;
        }

    }
}
