/*
 * Pairs a named image, held as a Base64 string, with its ProductAssetMap entries.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class ProductAssetModel
    {
        public string Name { get; set; }
        public string Base64EncodedImage { get; set; }
        public List<ProductAssetMap> ProductAssetMaps { get; set; }
    }
}
