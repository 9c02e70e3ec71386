/*
 * Request shapes for orders placed from outside the cart. PlaceExternalOrderRequest names items by
 * AlfaCode and ProductGroupId, while ValnevikPlaceOrderRequest names lines by ProductId with
 * characteristics. Both carry an order reference and a pickup flag. HbaseProductInfoModel pairs a
 * ProductId with a ProductGroupId.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class ExternalCartItemRequestModel
    {
        public string AlfaCode { get; set; }

        public string ProductGroupId { get; set; }

        public int Quantity { get; set; }
    }

    internal class HbaseProductInfoModel
    {
        public string ProductId { get; set; }
        public string ProductGroupId { get; set; }
    }

    internal class ValnevikOrderLineRequestModel
    {
        public string ProductId { get; set; }

        public int Quantity { get; set; }

        /// <summary>
        /// Named in the plural here, unlike the singular Characteristic on the cart item classes.
        /// </summary>
        public string Characteristics { get; set; }
    }

    internal class PlaceExternalOrderRequest
    {
        public string ExternalUserId { get; set; }

        public string OrderReference{ get; set; }

        public bool Pickup { get; set; }

        /// <summary>
        /// Not initialised, so it is null until a list is assigned.
        /// </summary>
        public List<ExternalCartItemRequestModel> CartItems { get; set; }
    }

    internal class ValnevikPlaceOrderRequest
    {
        public string OrderReference { get; set; }

        public bool Pickup { get; set; }

        public List<ValnevikOrderLineRequestModel> CartItems { get; set; }
    }
}
