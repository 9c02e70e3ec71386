/*
 * Carries a single search term for SearchProducts.
 */
namespace Prinevia.Catalog
{
    public class ProductSearchParametersModel
    {
        public string SearchTerm { get; set; }
    }
}
