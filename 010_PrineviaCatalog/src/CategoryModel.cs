/*
 * Plain data for a product category, with flags for graphical display and for whether it holds
 * products.
 */
namespace Prinevia.Catalog
{
	public class CategoryModel
	{
		public string CategoryId { get; set; }
		public string Description { get; set; }
		public bool IsGraphical { get; set; }
        public bool ContainsProducts { get; set; }
    }
}
