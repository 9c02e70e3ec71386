using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Response listing all car makes, together with a status and any urgent messages.
    /// </summary>
    internal class CarManufacturersResponse
    {
        /// <summary>
        /// All car manufacturers
        /// </summary>
        public List<CarManufacturerModel> Manufacturers { get; set; }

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
