/*
 * Assigns an int quantity of one cart item to a route, with both referred to by id.
 */
namespace Prinevia.Catalog
{
	public class CartItemOnRouteModel
	{
		public string CartItemId { get; set; }
		public string RouteId { get; set; }
		public int Quantity { get; set; }
	}
}
