/*
 * Lazily creates one shared factory instance that hands out new, unopened SqlConnection objects
 * for a given connection string.
 */
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data.Poco
{
  public class ConnectionFactory
  {
    private static ConnectionFactory m_instance;
    public static ConnectionFactory Instance
    {
      get
      {
        if (m_instance == null)
          m_instance = new ConnectionFactory();
        return m_instance;        
      }
    }

    private ConnectionFactory()
    {
    }

    public IDbConnection CreateConnection(string connectionString)
    {
      return new SqlConnection(connectionString);
    }
  }
}
