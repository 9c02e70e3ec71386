/*
 * Returns the result of ordering the cart: a new session id and the placed order.
 */
namespace Prinevia.Catalog
{
	public class OrderResponseModel
	{
		public string NewSessionId { get; set; }
		public PlacedOrderModel PlacedOrder { get; set; }
	}
}
