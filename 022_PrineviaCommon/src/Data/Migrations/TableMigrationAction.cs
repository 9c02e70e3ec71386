/*
 * Chooses between upserting rows and replacing all of a table's rows.
 */
namespace Prinevia.Common.Data.Migrations
{
	public enum TableMigrationAction
	{
		UpdateOrInsertRows,
		ReplaceAllRows
	}
}
