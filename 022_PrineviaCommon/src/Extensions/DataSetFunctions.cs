/*
 * Null-and-emptiness helpers for DataSet that look only at the first table, so a set whose first
 * table has no rows counts as empty even when later tables hold rows.
 */
using System.Data;

namespace Prinevia.Common.Extensions
{
    public static class DataSetFunctions
    {
        public static bool IsNullOrEmpty(this DataSet ds)
        {
            if (ds == null)
                return true;

            if (ds.Tables.Count == 0)
                return true;

            if (ds.Tables[0].Rows.Count == 0)
                return true;

            return false;
        }

        public static DataTable FirstTable(this DataSet ds)
        {
            // Returns null when the set has no tables; unlike IsNullOrEmpty, this method does not
            // check for a null DataSet.
            return ds.Tables.Count > 0 ? ds.Tables[0] : null;
        }

    }
}
