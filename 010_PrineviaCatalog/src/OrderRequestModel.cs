/*
 * Carries a request to place an order: reference, payment method, delivery address, and how the
 * cart items are split over routes.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
    public class OrderRequestModel
    {
        public string OrderReference { get; set; }
        public string PaymentMethod { get; set; }
        public string DeliveryAddressId { get; set; }
        public List<CartItemOnRouteModel> ItemsOnRoutes { get; set; }
        public OrderRequestModel()
        {
			// Starts as an empty list rather than null.
			ItemsOnRoutes = new List<CartItemOnRouteModel>();
        }
    }
}
