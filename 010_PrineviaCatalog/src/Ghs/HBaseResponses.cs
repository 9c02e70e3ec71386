/*
 * Declares reply envelopes that RestSharp deserialises from the service, each pairing a payload
 * list with a ResponseStatus and urgent messages. GhsCatalog reads only the payload lists here and
 * treats a missing or empty payload as no result.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class GetCategoriesResponse
    {
        /// <summary>
        /// GetCategoriesByCar checks only the Count, so this list must be non-null whenever the
        /// reply itself is readable.
        /// </summary>
        public List<GroupedCategoryModel> Categories { get; set; }
        public ResponseStatus ResponseStatus { get; set; }
        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class GetCarInfosResponse
    {
        public List<CarInfoModel> CarInfos { get; set; }

        public ResponseStatus ResponseStatus { get; set; }
        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }

    internal class GetProductsResponse
    {
        public ResponseStatus ResponseStatus { get; set; }
        public List<UrgentMessageModel> UrgentMessages { get; set; }
        public string TotalResults { get; set; }
        public string IsTruncated { get; set; }
        /// <summary>
        /// Read by GetProducts, SearchProducts and ValnevikGetProducts, which all return null when
        /// this list is null or empty.
        /// </summary>
        public List<ProductModel> Products { get; set; }
        public List<ProductAssetModel> Assets { get; set; }
        public List<string> SpecialToolProducts { get; set; }
        public List<FilterOptionModel> FilterOptions { get; set; }
        public DebugInfo DebugInfo { get; set; }
    }
}
