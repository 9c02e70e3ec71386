using System;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// One line in the cart. Prices are double, not decimal, so amounts can show binary rounding.
    /// Quantity counts items in the cart; UnitsPerSale is the pack size.
    /// </summary>
    internal class CartItemModel
    {
        /// <summary>
        /// Unique identifier of the cart item
        /// </summary>
        public string Id { get; set; }

        /// <summary>
        /// Type of cart item
        /// </summary>
        public string ItemType { get; set; }

        /// <summary>
        /// Order line id
        /// </summary>
        public string OrderLineId { get; set; }

        /// <summary>
        /// Product id
        /// </summary>
        public string ProductId { get; set; }

        /// <summary>
        /// Alfa code
        /// </summary>
        public string AlfaCode { get; set; }

        /// <summary>
        /// Product name
        /// </summary>
        public string ProductName { get; set; }

        /// <summary>
        /// Description of the product
        /// </summary>
        public string ProductDescription { get; set; }

        /// <summary>
        /// Units per sale
        /// </summary>
        public int UnitsPerSale { get; set; }

        /// <summary>
        /// Quantity of items in the cart
        /// </summary>
        public int Quantity { get; set; }

        /// <summary>
        /// Netto price
        /// </summary>
        public double NettoPrice { get; set; }

        /// <summary>
        /// Bruto price
        /// </summary>
        public double BrutoPrice { get; set; }

        /// <summary>
        /// Article number of the product
        /// </summary>
        public string ArticleNo { get; set; }

        /// <summary>
        /// Product characteristic/recommendation
        /// </summary>
        public string Characteristic { get; set; }

        /// <summary>
        /// Deferred deliveries
        /// </summary>
        public bool HasDeferredDeliveries { get; set; }

        /// <summary>
        /// Product has image
        /// </summary>
        public bool HasImage { get; set; }

        /// <summary>
        /// Image link
        /// </summary>
        public string ImageLink { get; set; }

        /// <summary>
        /// Product has a characteristic
        /// </summary>
        public bool HasCharacteristic { get; set; }

        /// <summary>
        /// Text whose meaning is not stated by this model.
        /// </summary>
        public string Manual { get; set; }

        /// <summary>
        /// Has backorder deliveries
        /// </summary>
        public bool HasBackorders { get; set; }

        /// <summary>
        /// Lincense plate
        /// </summary>
        public string LicensePlate { get; set; }

        /// <summary>
        /// Gaik
        /// </summary>
        public bool IsGaik { get; set; }

        /// <summary>
        /// 2letter country code
        /// </summary>
        public string CountryCode { get; set; }

        /// <summary>
        /// Product group
        /// </summary>
        public string ProductGroup { get; set; }

        /// <summary>
        /// Product group id
        /// </summary>
        public string ProductGroupId { get; set; }

        /// <summary>
        /// Car id kept as text on the cart line.
        /// </summary>
        public string CarId { get; set; }
    }
}
