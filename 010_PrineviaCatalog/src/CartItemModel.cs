/*
 * Describes a cart line as it comes back from a provider: every create field plus its own id and
 * its product, pricing, image, delivery and vehicle details.
 */
namespace Prinevia.Catalog
{
	public class CartItemModel : CartItemCreateModel
	{
		public string Id { get; set; }
		public string ItemType { get; set; }
		public string OrderLineId { get; set; }
		public string AlfaCode { get; set; }
		public string ProductName { get; set; }
		public string ProductDescription { get; set; }
		public int UnitsPerSale { get; set; }
		/// <summary>
		/// CartModel multiplies NettoPrice and BrutoPrice by Quantity for each item to build its
		/// totals, so these hold the price for one unit of Quantity.
		/// </summary>
		public double NettoPrice { get; set; }
		public double BrutoPrice { get; set; }
		public string ArticleNo { get; set; }
		public bool HasDeferredDeliveries { get; set; }
		public bool HasImage { get; set; }
		public string ImageLink { get; set; }
		public bool HasCharacteristic { get; set; }
		public string Manual { get; set; }
		public bool HasBackorders { get; set; }
        public string LicensePlate { get; set; }
		public bool IsGaik { get; set; }
		public string CountryCode { get; set; }
        public string ProductGroup { get; set; }
        public string ProductGroupId { get; set; }
    }
}
