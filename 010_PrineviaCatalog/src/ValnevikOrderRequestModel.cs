/*
 * Order request passed to ValnevikOrderProducts, holding a reference, a delivery method and
 * product lines.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	public class ValnevikOrderRequestModel
	{
		public string OrderReference { get; set; }
        public DeliveryMethodKind DeliveryMethod { get; set; }
		public List<ProductRequestModel> Products { get; set; }

		public ValnevikOrderRequestModel()
		{
			// Starts as an empty list so product lines can be added directly.
			this.Products = new List<ProductRequestModel>();
		}
	}
}
