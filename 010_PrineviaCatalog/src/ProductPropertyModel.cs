/*
 * Describes a product property: its id, long and short descriptions, unit and value, all as
 * strings.
 */
namespace Prinevia.Catalog
{
	public class ProductPropertyModel
	{
		public string PropertyId { get; set; }
		public string Description { get; set; }
		public string ShortDescription { get; set; }
		public string Unit { get; set; }
		public string Value { get; set; }
	}
}
