/*
 * Attaches to a DataTable's new-row and row-changed events and writes a Debug line for each,
 * tagged with the given description and the row's primary-key values. The constructor subscribes
 * and Dispose removes the same handlers, so disposing the monitor detaches it from a table that
 * outlives it.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Text;

namespace Prinevia.Common.Data
{
    public class DataTableMonitor : IDisposable
    {
        private System.Data.DataTable Table;
        private string Description;

        public DataTableMonitor(DataTable table, string description)
        {
            Table = table;
            Description = description;

            // A null table is accepted; the monitor then subscribes to nothing and Dispose does
            // nothing.
            if (Table != null) {
                Table.TableNewRow += table_TableNewRow;
                Table.RowChanged += table_RowChanged;
            }
        }

        private string getPrimaryKeyDebugString(DataRow row)
        {
            if (row == null) return "[]";

            StringBuilder sb = new StringBuilder();
            sb.Append("[ ");
            // Lists every primary-key column as name=value, e.g. "[ Id=5 ]"; a table without a key
            // gives "[ ]" and a DBNull value shows as NULL.
            foreach (DataColumn col in row.Table.PrimaryKey) {
                sb.Append(col.ColumnName);
                sb.Append("=");
                if (DBNull.Value.Equals(row[col])) {

                    sb.Append("NULL");
                } else {
                    sb.Append(row[col].ToString());
                }
                sb.Append(" ");
            }
            sb.Append("]");
            return sb.ToString();
        }

        private void table_RowChanged(object sender, System.Data.DataRowChangeEventArgs e) =>
            Debug.WriteLine(String.Format("DataTableMonitor : {0} : Row changed, key {1}, action {2}", Description, getPrimaryKeyDebugString(e.Row), e.Action));

        private void table_RowDeleted(object sender, System.Data.DataRowChangeEventArgs e) =>
            Debug.WriteLine(String.Format("DataTableMonitor : {0} : Row deleted", Description));

        private void table_TableNewRow(object sender, System.Data.DataTableNewRowEventArgs e) =>
            Debug.WriteLine(String.Format("DataTableMonitor : {0} : Row created, key {1}", Description, getPrimaryKeyDebugString(e.Row)));

        public void Dispose()
        {
            if (Table != null) {
                Table.TableNewRow -= table_TableNewRow;
                Table.RowChanged -= table_RowChanged;
            }
        }

    }
}
