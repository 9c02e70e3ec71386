/*
 * Describes one shipment of a cart item: id, location, delivery date, next-route availability and
 * quantity.
 */
using System;

namespace Prinevia.Catalog
{
	public class ShippingInformationModel
	{
		public string ShipmentId { get; set; }
		public string ShipmentLocation { get; set; }
		public DateTime DeliveryDate { get; set; }
		public DateTime AvailableNextRoute { get; set; }
		public int Quantity { get; set; }
	}
}
