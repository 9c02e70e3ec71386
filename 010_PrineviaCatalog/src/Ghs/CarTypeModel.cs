using System.Linq;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Car type as the cart service sends it, with a production period, a remark, a group and image
    /// links for the type and the make.
    /// </summary>
    public class CarTypeModel
    {
        /// <summary>
        /// Car type id
        /// </summary>
        public string TypeId { get; set; }

        /// <summary>
        /// Car type name
        /// </summary>
        public string TypeName { get; set; }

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
        /// Car type remark
        /// </summary>
        public string Remark { get; set; }

        /// <summary>
        /// Group the car model is part of
        /// </summary>
        public string Group { get; set; }

        /// <summary>
        /// Image of the car type
        /// </summary>
        public string ImageUrl { get; set; }

        /// <summary>
        /// Image of the manufacturer
        /// </summary>
        public string ManufacturerImageUrl { get; set; }
    }
}
