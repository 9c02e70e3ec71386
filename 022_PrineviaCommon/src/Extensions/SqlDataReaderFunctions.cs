/*
 * Reads a string column by name by looking up its ordinal first and then reading that position.
 */
using System.Data.SqlClient;

namespace Prinevia.Common.Extensions
{
    public static class SqlDataReaderFunctions
    {
        public static string GetString(this SqlDataReader reader, string columnName)
        {
            return reader.GetString(reader.GetOrdinal(columnName));
        }
        
    }
}
