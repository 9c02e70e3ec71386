/*
 * Adds nothing to the base and serves as the request shape for updating a cart item.
 */
namespace Prinevia.Catalog
{
    public class CartItemUpdateModel : CartItemBaseModel
	{
	}
}
