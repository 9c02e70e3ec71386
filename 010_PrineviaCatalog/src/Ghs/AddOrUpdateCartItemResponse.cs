using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Response returned after a cart item is added or changed, with the recalculated cart total.
    /// </summary>
    internal class AddOrUpdateCartItemResponse
    {
        /// <summary>
        /// New item added to the cart or changed cart item
        /// </summary>
        public CartItemModel CartItem { get; set; }

        /// <summary>
        /// New total amount for the purchase
        /// </summary>
        public double NewTotalAmount { get; set; }

        /// <summary>
        /// Response info
        /// </summary>
        public ResponseStatus ResponseStatus { get; set; }

        /// <summary>
        /// Urgent messages if any
        /// </summary>
        public List<UrgentMessageModel> UrgentMessages { get; set; }
    } 
}
