/*
 * Returns the changed cart item together with the cart's new total.
 */
namespace Prinevia.Catalog
{
    public class CartItemResponseModel
    {
        public CartItemModel CartItem { get; set; }
        public double NewTotalAmount { get; set; }
    }
}
