using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Full cart contents with the total amount, a status and any urgent messages. The total is
    /// double, like the item prices.
    /// </summary>
    internal class CartResponse
    {
        /// <summary>
        /// Response info
        /// </summary>
        public ResponseStatus ResponseStatus { get; set; }

        /// <summary>
        /// Urgent messages if any
        /// </summary>
        public List<UrgentMessageModel> UrgentMessages { get; set; }

        /// <summary>
        /// Total amount
        /// </summary>
        public double TotalAmount { get; set; }

        /// <summary>
        /// Items in the cart
        /// </summary>
        public List<CartItemModel> Items { get; set; }
    }
}
