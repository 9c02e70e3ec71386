/*
 * Contract for a validator that runs through a single Validate call.
 */
namespace Prinevia.Common.ViewModel
{
	public interface IViewModelValidator
	{
		void Validate();
	}
}
