/*
 * Connection settings for the GhsCatalog backend: URL, key and credentials. Each field starts as
 * an empty string rather than null.
 */
namespace Prinevia.Catalog
{
	public class SettingsGhsCatalog
	{
		public string ApiUrl { get; set; }
		public string ApiKey { get; set; }
		public string Username { get; set; }
		public string Password { get; set; }
		public SettingsGhsCatalog()
		{
			this.ApiUrl = string.Empty;
			this.ApiKey = string.Empty;
			this.Username = string.Empty;
			this.Password = string.Empty;
		}
	}
}
