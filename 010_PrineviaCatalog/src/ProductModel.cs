/*
 * Describes a catalog product with its identifiers, price entries, availability, properties and
 * images. The constructor fills every collection and the availability object, so callers can read
 * them without null checks.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
    public class ProductModel
    {
        public string InternalProductNr { get; set; }
        public string ProductNr { get; set; }
        public string ProductGroup { get; set; }
		public string Description { get; set; }
		public string Manufacturer { get; set; }
		public List<PriceInfoModel> PriceInfo { get; set; }
		public AvailabilityInfoModel AvailabilityInfo { get; set; }
		public List<ProductPropertyModel> Properties { get; set; }
		public List<ImageModel> Images { get; set; }

		public ProductModel()
		{
			this.PriceInfo = new List<PriceInfoModel>();
			// A new AvailabilityInfoModel has no warehouses, so TotalStock reads 0 and
			// DefaultWarehouse gives a zero-stock placeholder.
			this.AvailabilityInfo = new AvailabilityInfoModel();
			this.Properties = new List<ProductPropertyModel>();
			this.Images = new List<ImageModel>();
		}
    }
}
