/*
 * Reads a SQL Server table's column definitions from INFORMATION_SCHEMA, all of its rows as
 * dictionaries, and the tables its foreign keys point to. Each query is a command created on the
 * connection given to the constructor. GetTableDefinition runs the three reads in turn and packs
 * the results into a TableDefinition for saving.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text.RegularExpressions;
using Prinevia.Common.Data.Mappers;

namespace Prinevia.Common.Data.Information
{
	public class TableExplorer
	{
		/// <summary>
		/// Accepts one to four dot-separated parts, each either a bracketed name (with ]] as an
		/// escaped ]) or a run of word characters, @, # or $. For example, dbo.[Order Lines] passes
		/// but "Order Lines" fails on the space.
		/// </summary>
		private static readonly Regex TableNamePattern =
			new Regex(@"^(\[([^\]]|\]\])+\]|[\w@#$]+)(\.(\[([^\]]|\]\])+\]|[\w@#$]+)){0,3}$");

		private IDbConnection Connection { get; set; }
		private string TableName { get; set; }
		

		public TableExplorer(IDbConnection connection, string tableName)
		{
			Connection = connection;
			TableName = tableName;
		}

		public List<ColumnDefinition> GetColumnDefinitions()
		{
			// LIKE lets the name carry % or _ wildcards, so columns of several tables can come
			// back. Primary keys are found only through constraints named PK_%, so a key under
			// another name yields IsPrimaryKey 0.
			var commandText = @"
        SELECT 
            C.TABLE_NAME TableName,
            C.COLUMN_NAME ColumnName,
            C.ORDINAL_POSITION OrdinalPosition,
            C.COLUMN_DEFAULT ColumnDefault,
            C.IS_NULLABLE IsNullable,
            C.DATA_TYPE DataType,
            C.CHARACTER_MAXIMUM_LENGTH CharacterMaximumLength,
            C.CHARACTER_OCTET_LENGTH CharacterOctetLength,
            C.NUMERIC_PRECISION NumericPrecision,
            C.NUMERIC_PRECISION_RADIX NumericPrecisionRadix,
            C.NUMERIC_SCALE NumericScale,
	        CASE WHEN U.COLUMN_NAME IS NULL THEN 0 ELSE 1 END IsPrimaryKey,
	        COLUMNPROPERTY(OBJECT_ID(C.TABLE_NAME), C.COLUMN_NAME, 'IsIdentity') IsIdentifier
        FROM INFORMATION_SCHEMA.COLUMNS C
        LEFT OUTER JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE U ON C.TABLE_NAME = U.TABLE_NAME AND C.COLUMN_NAME = U.COLUMN_NAME AND U.CONSTRAINT_NAME LIKE 'PK_%'
        WHERE (C.TABLE_NAME LIKE @tableName)
        ORDER BY OrdinalPosition";

			var command = DbFunctions.CreateCommand(Connection, commandText, CommandType.Text);
			DbFunctions.AddParameter(command, "tableName", TableName);

			var columnDefinitions = new List<ColumnDefinition>();

			using (var reader = command.ExecuteReader())
			{
				// The query's column aliases match the ColumnDefinition property names the mapper
				// fills.
				var mapper = new DataReaderMapper(reader);
				while (reader.Read()) columnDefinitions.Add(mapper.MapToObject<ColumnDefinition>());
			}

			return columnDefinitions;
		}

		public List<Dictionary<string, object>> GetRows()
		{
			// The name is spliced into the SQL text instead of being bound, so it must match
			// TableNamePattern first; a null or non-matching name throws ArgumentException.
			if (TableName == null || !TableNamePattern.IsMatch(TableName))
				throw new ArgumentException($"Invalid table name: {TableName}");

			var commandText = $"SELECT * FROM {TableName}";
			var command = DbFunctions.CreateCommand(Connection, commandText, CommandType.Text);
			DbFunctions.AddParameter(command, "tableName", TableName);

			var rows = new List<Dictionary<string, object>>();

			using (var reader = command.ExecuteReader())
			{
				var mapper = new DataReaderMapper(reader);
				while (reader.Read()) rows.Add(mapper.MapToDictionary());
			}

			return rows;
		}

		public List<string> GetReferencedTables()
		{
			// OBJECT_NAME returns the bare name, so a schema-qualified name such as dbo.X matches
			// nothing. There is one row per foreign key column, so a referenced table can appear
			// more than once.
			var commandText = @"
        SELECT OBJECT_NAME(parent_object_id) ParentTable, OBJECT_NAME(referenced_object_id) ReferencedTable
        FROM sys.foreign_key_columns
        WHERE OBJECT_NAME(parent_object_id) = @tableName";

			var command = DbFunctions.CreateCommand(Connection, commandText, CommandType.Text);
			DbFunctions.AddParameter(command, "tableName", TableName);

			var referencedTables = new List<string>();

			using (var reader = command.ExecuteReader())
			{
				while (reader.Read()) referencedTables.Add(reader.GetString(reader.GetOrdinal("ReferencedTable")));
			}

			return referencedTables;
		}

		public TableDefinition GetTableDefinition()
		{
			// Runs the three queries in order, so an invalid name makes GetRows throw before
			// GetReferencedTables runs.
			var tableDefinition = new TableDefinition
			{
				Name = TableName,
				Columns = GetColumnDefinitions(),
				Rows = GetRows(),
				ReferencedTables = GetReferencedTables()
			};
			return tableDefinition;
		}
	}
}
