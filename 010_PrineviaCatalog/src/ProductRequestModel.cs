/*
 * Names a product by its numbers and group, with a quantity and characteristics. It is used by
 * ValnevikGetProducts and in ValnevikOrderRequestModel.Products.
 */
namespace Prinevia.Catalog
{
	public class ProductRequestModel
	{
		public string InternalProductNr { get; set; }
		public string ProductNr { get; set; }
		public string ProductGroup { get; set; }
		public double Quantity { get; set; }
		public string Characteristics { get; set; }
	}
}
