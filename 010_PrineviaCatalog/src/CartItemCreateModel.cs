/*
 * Adds the product id that is needed to create a cart item.
 */
namespace Prinevia.Catalog
{
    public class CartItemCreateModel : CartItemBaseModel
	{
		public string ProductId { get; set; }
	}
}
