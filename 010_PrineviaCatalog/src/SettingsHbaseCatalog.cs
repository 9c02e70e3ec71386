/*
 * Settings for the HbaseCatalog backend. No constructor sets defaults, so the strings start as
 * null and the ints as 0.
 */
namespace Prinevia.Catalog
{
	public class SettingsHbaseCatalog
	{
		public string DefaultLocale { get; set; }	// Default language
		public int MijngrossierId { get; set; }
		public int Debiteurnr { get; set; }
		public string WsHbaseUrl { get; set; }
		public string WsKentekenUrl { get; set; }
	}
}
