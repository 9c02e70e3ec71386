/*
 * Pairs a brand id string with an integer type id.
 */
namespace Prinevia.Catalog
{
	public class HbaseCarTypeModel
	{
		public string BrandId { get; set; }
		public int TypeId { get; set; }
	}
}
