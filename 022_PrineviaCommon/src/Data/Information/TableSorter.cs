/*
 * Orders table names so that, where it can, each table comes after the listed tables its foreign
 * keys reference, putting parents before children. Each round queries the database through
 * TableExplorer and takes the first remaining table that references no other remaining table. When
 * none qualifies, as in a cycle, the last remaining table is taken instead.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace Prinevia.Common.Data.Information
{
    public class TableSorter
    {
        private IDbConnection Connection { get; set; }
        private List<string> TableNames { get; set; }


        public TableSorter(IDbConnection connection, List<string> tableNames)
        {
            Connection = connection;
            TableNames = tableNames;
        }

        public List<string> SortByDependencies()
        {
            var tableNames = new List<string>();
            // Works on a copy so the list passed to the constructor stays unchanged.
            tableNames.AddRange(TableNames);
            var resultTables = new List<string>();

            while (tableNames.Count > 0)
            {
                var tableFound = false;
                for (var i = 0; i < tableNames.Count; i++)
                {
                    var tableName = tableNames[i];
                    // Each check is a database query, so n tables can cost up to n(n+1)/2 queries,
                    // e.g. 55 for 10 tables.
                    if (!IsDependentOnOtherTableInList(tableNames, tableName))
                    {
                        resultTables.Add(tableName);
                        tableNames.Remove(tableName);
                        tableFound = true;
                        break;
                    }
                }

                if (!tableFound)
                {
                    // Breaks cycles: with A referencing B and B referencing A, neither qualifies,
                    // so B (the last) is taken, then A, giving [B, A].
                    var tableName = tableNames[tableNames.Count - 1];
                    resultTables.Add(tableName);
                    tableNames.Remove(tableName);
                    tableFound = true;
                }
            }
            return resultTables;
        }

        private bool IsDependentOnOtherTableInList(List<string> tableList, string tableName)
        {
            var tableExplorer = new TableExplorer(Connection, tableName);
            var referencedTables = tableExplorer.GetReferencedTables();

            // table references other tables but if they are not in the list, it doesn't matter
            foreach (var referencedTable in referencedTables)
                if (tableList.Contains(referencedTable, new SimpleStringComparer()))
                    return true;

            return false;
        }

        /// <summary>
        /// Enumerable.Contains calls only Equals here, so matching is case-insensitive: "Orders"
        /// equals "ORDERS".
        /// </summary>
        private class SimpleStringComparer : IEqualityComparer<string>
        {
            public bool Equals(string x, string y)
            {
                return x.Equals(y, StringComparison.CurrentCultureIgnoreCase);
            }

            public int GetHashCode(string obj)
            {
                return obj.GetHashCode();
            }
        }
    }

    public class TableSorterException : Exception
    {
        public TableSorterException(string message)
            : base(message)
        {
        }
        public TableSorterException(string message, Exception innerException)
            : base(message, innerException)
        { }
    }
}
