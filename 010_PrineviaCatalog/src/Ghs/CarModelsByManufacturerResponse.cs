using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Response listing the models of one make. ManufacturerId repeats the make that was asked for.
    /// </summary>
    internal class CarModelsByManufacturerResponse
    {
        /// <summary>
        /// Manufacturer id
        /// </summary>
        public string ManufacturerId { get; set; }

        /// <summary>
        /// Car Models
        /// </summary>
        public List<CarModelModel> Models { get; set; }

        /// <summary>
        /// Response info
        /// </summary>
        public ResponseStatus ResponseStatus { get; set; }

        /// <summary>
        /// Urgent messages
        /// </summary>
        public List<UrgentMessageModel> UrgentMessages { get; set; }
    }
}
