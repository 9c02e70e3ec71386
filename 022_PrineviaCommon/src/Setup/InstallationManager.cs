/*
 * Contract for registering installations and looking one up by company and product.
 */
namespace Prinevia.Common.Setup
{
	public interface InstallationManager
	{
		void Register(InstallationInfo info);
		InstallationInfo GetInstallationInfo(string company, string productName);
	}
}
