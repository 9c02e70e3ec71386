/*
 * Older data-access contract, marked obsolete with a message pointing to IDbSession. It runs
 * commands given as a DataCommand or as text with positional parameters, and returns row counts,
 * data sets, tables, updatable sets or the first row.
 */
using System;
using System.Data;

namespace Prinevia.Common.Data
{
	[Obsolete("Gebruik IDbSession")]
	public interface IDataContext
	{
		int ExecuteNonQuery(DataCommand command);
		int ExecuteNonQuery(string commandText, params object[] parameters);
		DataSet GetDataSet(DataCommand command);
		DataSet GetDataSet(string commandText, params object[] parameters);
		DataTable GetDataTable(DataCommand command);
		DataTable GetDataTable(string commandText, params object[] parameters);
		UpdatableDataSet GetUpdatableDataSet(DataCommand command);
		UpdatableDataSet GetUpdatableDataSet(string commandText, params object[] parameters);
		DataRow GetFirstDataRow(DataCommand command);
		DataRow GetFirstDataRow(string commandText, params object[] parameters);
	}
}
