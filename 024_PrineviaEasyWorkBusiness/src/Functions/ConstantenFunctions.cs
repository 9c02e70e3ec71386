/*
 * Offers one static purge method that takes a database session, runs no query and returns zero as
 * the deleted-record count.
 */
using Prinevia.EasyWork.Business.Models;
using Prinevia.Common.Data;
using System.Data.Odbc;
using System.Data.SqlClient;

namespace Prinevia.EasyWork.Business.Functions
{
    public static class ConstantenFunctions
    {
        /// <param name="session">De huidige database sessie</param>
        /// <returns>Aantal verwijderde records</returns>
        public static int PurgeConstanten(IDbSession session)
        {
            return 0;
        }
    }
}
