/*
 * Plain data for a car manufacturer: its id, description and continent code.
 */
namespace Prinevia.Catalog
{
	public class CarManufacturerModel
	{
		public string ManufacturerId { get; set; }
		public string Description { get; set; }
		public string ContinentCode { get; set; }
	}
}
