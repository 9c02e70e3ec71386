/*
 * Plain data for a car type: its production start, an optional production end, and image links.
 */
namespace Prinevia.Catalog
{
	public class CarTypeModel
	{
		public string TypeId { get; set; }
		public string Description { get; set; }
		public string Remark { get; set; }
		public int ProductionFromYear { get; set; }
		public int ProductionFromMonth { get; set; }
		/// <summary>
		/// The end year and month are nullable, unlike the start fields, so an absent end is null
		/// rather than 0.
		/// </summary>
		public int? ProductionToYear { get; set; }
		public int? ProductionToMonth { get; set; }
		public string Group { get; set; }
        public string ImageUrl { get; set; }
        public string ManufacturerImageUrl { get; set; }
    }
}
