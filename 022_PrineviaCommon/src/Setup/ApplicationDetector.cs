/*
 * Contract for finding an application's path, given extra default places to search.
 */
namespace Prinevia.Common.Setup
{
	public interface ApplicationDetector
	{
		void AddDefaultSearchPath(string defaultSearchPath);
		string GetApplicationPath();
		
	}
}
