/*
 * Plain data for a car model, with the production start and end each split into an integer year
 * and month.
 */
namespace Prinevia.Catalog
{
    public class CarModelModel
    {
        public string ModelId { get; set; }
        public string Description { get; set; }
        public string Remark { get; set; }
        public int ProductionFromYear { get; set; }
        public int ProductionFromMonth { get; set; }
        /// <summary>
        /// Unlike in CarTypeModel, the end fields here are not nullable, so an unset end reads as
        /// 0.
        /// </summary>
        public int ProductionToYear { get; set; }
        public int ProductionToMonth { get; set; }
        public string Group { get; set; }
    }
}
