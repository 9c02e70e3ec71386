using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Response listing the car types of one make and model. The model id is a number here, while
    /// CarModelModel carries it as text.
    /// </summary>
    internal class CarsByManufacturerAndModel
    {
        /// <summary>
        /// Manufacturer id
        /// </summary>
        public string ManufacturerId { get; set; }

        /// <summary>
        /// Model id
        /// </summary>
        public int ModelId { get; set; }

        /// <summary>
        /// Car types
        /// </summary>
        public List<CarTypeModel> Types { get; set; }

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
