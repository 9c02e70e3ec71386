/*
 * Holds a gross price, a net price and a sales unit, all as decimals.
 */
namespace Prinevia.Catalog
{
	public class PriceInfoModel
	{
		public decimal GrossPrice { get; set; }
		public decimal NettoPrice { get; set; }
		public decimal SalesUnit { get; set; }
	}
}
