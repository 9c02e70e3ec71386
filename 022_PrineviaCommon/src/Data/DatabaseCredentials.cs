/*
 * Holds the server, database and login for a SQL Server connection, read from or written to a
 * SqlClient connection string. ToString gives a short display form. Validate tries to open a
 * connection on a background thread, waits at most five seconds and stores the outcome in IsValid,
 * with any exception counted as invalid.
 */
using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Text;
using System.Threading;

namespace Prinevia.Common.Data
{
    public class DatabaseCredentials
    {
        public string HostName { get; set; }

        public string DatabaseName { get; set; }

        public string UserName { get; set; }

        public string Password { get; set; }

        /// <summary>
        /// Application name displayed on the SQL Server management console
        /// </summary>
        public string ApplicationName { get; set; }

        /// <summary>
        /// Any user-readable string that can help identifying the connection endpoint
        /// </summary>
        public string ExtraDescription { get; set; }

        public object Tag { get; set; }

        /// <summary>
        /// Timeout in seconds
        /// </summary>
        public int ConnectTimeout { get; set; }

        public DatabaseCredentials()
        {
            // Only this constructor sets 15 itself; the other takes the timeout from the parsed
            // string.
            ConnectTimeout = 15;
        }

        public DatabaseCredentials(string connectionString)
        {
            // Only host, database, user, password and timeout are copied; ApplicationName,
            // ExtraDescription and Tag stay null.
            SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder(connectionString);
            HostName = builder.DataSource;
            DatabaseName = builder.InitialCatalog;
            UserName = builder.UserID;
            Password = builder.Password;
            ConnectTimeout = builder.ConnectTimeout;
        }

        public string ToConnectionString(bool pooledConnection = true)
        {
            SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();
            builder.DataSource = HostName;
            builder.InitialCatalog = DatabaseName;
            builder.UserID = UserName;
            builder.Password = Password;

            // With false, neither Pooling nor MaxPoolSize is written, so the builder's own
            // defaults apply.
            if (pooledConnection) {
                builder.Pooling = true;
                builder.MaxPoolSize = 1024;
            }

            if (!String.IsNullOrEmpty(ApplicationName))
                builder.ApplicationName = ApplicationName;

            builder.ConnectTimeout = ConnectTimeout;

            return builder.ConnectionString;
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            // Example: database Sales on host srv01 with ExtraDescription test gives "Sales
            // (srv01) test"; without a host it gives "Sales test".
            if (!String.IsNullOrEmpty(HostName) && !String.IsNullOrEmpty(DatabaseName)) {
                sb.Append($"{DatabaseName} ({HostName})");
            } else {
                sb.Append(DatabaseName);
            }
            if (!String.IsNullOrEmpty(ExtraDescription)) {
                sb.Append($" {ExtraDescription}");
            }

            return sb.ToString();
        }

        public bool IsValid { get; private set; }

        public void Validate()
        {
            try {
                IsValid = FastConnectionCheck(ToConnectionString(false), 5000);
            } catch (Exception ex) {
                Trace.WriteLine(ex.ToString());
                IsValid = false;
            }
        }

        /// <summary>
        /// https://blog.mexia.com.au/how-to-test-a-sql-connection-quickly-using-c
        /// </summary>
        private bool FastConnectionCheck(string connectionString, int timeout = 5000)
        {
            Trace.WriteLine("FastConnectionCheck: " + ToString());
            bool connectSuccess = false;
            var sw = new Stopwatch();
            Thread thread = new Thread(() => {
                SqlConnection conn = new SqlConnection(connectionString);
                // Any failure in Open is swallowed and leaves connectSuccess false; the connection
                // is disposed either way.
                try {
                    sw.Start();
                    conn.Open();
                    connectSuccess = true;
                } catch {
                } finally {
                    if (conn != null)
                        conn.Dispose();
                }
            }) {
                IsBackground = true
            };

            thread.Start();
            // Polls the worker with 1 ms joins until it finishes or the stopwatch passes the
            // timeout; the stopwatch is started inside the worker just before Open.
            while (timeout > sw.ElapsedMilliseconds)
                if (thread.Join(1))
                    break;
            // After a timeout this returns the flag as it stands, normally false, while the worker
            // keeps waiting on Open; as a background thread it does not keep the process alive.
            return connectSuccess;
        }

    }


}
