/*
 * Holds the fields shared by cart item create and update requests: quantity, characteristic and
 * car id.
 */
namespace Prinevia.Catalog
{
	public class CartItemBaseModel
	{
		public double Quantity { get; set; }
		public string Characteristic { get; set; }
        public string CarId { get; set; }
	}
}
