/*
 * Plain data holders for cart and order calls: requests to create or update a cart item, responses
 * for shipments, deletion, clearing, order placement, car info and delivery routes, and the placed
 * order itself. Every response type here carries a ResponseStatus and a list of UrgentMessageModel
 * next to its own payload. None of the classes hold logic. The one constructor is in
 * PlaceOrderRequest, which starts ItemsOnRoutes as an empty list; every other list property stays
 * null until something assigns it.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Has the same fields as CreateCartItem minus ProductId, so the product is not carried in this
    /// object.
    /// </summary>
    internal class UpdateCartItem
    {
        public int Quantity { get; set; }

        public string Characteristic { get; set; }

        public string CarId { get; set; }
    }

    internal class CreateCartItem
    {
        public int Quantity { get; set; }

        public string ProductId { get; set; }

        public string Characteristic { get; set; }

        public string CarId { get; set; }
    }

    /// <summary>
    /// Property-for-property identical to CreateCartItem; neither type refers to the other.
    /// </summary>
    internal class CreateCartItemModel
    {
        public int Quantity { get; set; }

        public string ProductId { get; set; }

        public string Characteristic { get; set; }

        public string CarId { get; set; }
    }

    internal class ShippingInformationCartItemResponse
    {
        public List<ShippingInformationModel> Shipments { get; set; }

        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class DeleteCartItemResponse
    {
        /// <summary>
        /// A Double, so the total is subject to binary floating-point rounding, e.g. 0.1 + 0.2
        /// gives 0.30000000000000004.
        /// </summary>
        public Double NewTotalAmount { get; set; }

        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class ShippingInformationModel
    {
        /// <summary>
        /// Shipment fields are plain strings and DateTime values with no parsing or validation
        /// here.
        /// </summary>
        public String ShipmentId { get; set; }

        public String ShipmentLocation { get; set; }

        public DateTime DeliveryDate { get; set; }

        public DateTime AvailableNextRoute { get; set; }

        public int Quantity { get; set; }
    }

    internal class ClearCartResponse
    {
        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class PlaceOrderResponse
    {
        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }

        /// <summary>
        /// Sits next to PlacedOrder.SessionId, so a response can hold two session ids that may
        /// differ.
        /// </summary>
        public String NewSessionId { get; set; }

        public PlacedOrder PlacedOrder { get; set; }
    }

    internal class GetCarInfoResponse
    {
        public CarInfoModel CarInfo { get; set; }

        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class GetCartRoutesResponse
    {
        public List<RouteModel> Routes { get; set; }

        public ResponseStatus ResponseStatus { get; set; }

        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class RouteModel
    {
        public string Id { get; set; }

        public DateTime When { get; set; }
    }

    internal class PlaceOrderRequest
    {
        public String CustomerOrderReferenceNumber { get; set; }

        public String PaymentMethod { get; set; }

        public String DeliveryAddressId { get; set; }

        public List<CartItemOnRouteModel> ItemsOnRoutes { get; set; }

        /// <summary>
        /// Pre-filling the list lets callers Add route items straight away without a null check;
        /// dropping this would make the first Add throw.
        /// </summary>
        public PlaceOrderRequest()
        {
            this.ItemsOnRoutes = new List<CartItemOnRouteModel>();
        }
    }

    internal class PlacedOrder
    {
        public String Id { get; set; }

        public DateTime PlacedOn { get; set; }

        public String UserName { get; set; }

        public String SessionId { get; set; }

        /// <summary>
        /// The placed order keeps the whole request it was built from, including its route items.
        /// </summary>
        public PlaceOrderRequest PlaceOrderRequest { get; set; }

        public double TotalAmount { get; set; }

        public List<CartItemModel> Items { get; set; }
    }
}
