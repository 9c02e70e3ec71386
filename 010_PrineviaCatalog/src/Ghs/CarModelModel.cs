using System.Linq;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Car model as the cart service sends it. The production period is split into separate month
    /// and year numbers for its start and end.
    /// </summary>
    public class CarModelModel
    {
        /// <summary>
        /// Car model id
        /// </summary>
        public string ModelId { get; set; }

        /// <summary>
        /// Car model name
        /// </summary>
        public string ModelName { get; set; }

        /// <summary>
        /// Remark on the car model
        /// </summary>
        public string Remark { get; set; }

        /// <summary>
        /// Production year from
        /// </summary>
        public int YearOfProductionFrom { get; set; }

        /// <summary>
        /// Production month from
        /// </summary>
        public int MonthOfProductionFrom { get; set; }

        /// <summary>
        /// Production year to
        /// </summary>
        public int YearOfProductionTo { get; set; }

        /// <summary>
        /// Production month to
        /// </summary>
        public int MonthOfProductionTo { get; set; }

        /// <summary>
        /// Group the car model is part of
        /// </summary>
        public string Group { get; set; }

        /// <summary>
        /// Sort order
        /// </summary>
        public int SortOrder { get; set; }
    }
}
