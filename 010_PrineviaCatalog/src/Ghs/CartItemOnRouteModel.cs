namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Quantity of one cart item that can be delivered on one route, linked by the cart item id and
    /// the route id.
    /// </summary>
    internal class CartItemOnRouteModel
    {
        /// <summary>
        /// CartItem identifier
        /// </summary>
        public string CartItemId { get; set; }

        /// <summary>
        /// Route identifier
        /// </summary>
        public string RouteId { get; set; }

        /// <summary>
        /// Quantity available for a route
        /// </summary>
        public int Quantity { get; set; }
    }
}
