/*
 * Same four states in the same order as EntityState, so their values 0 to 3 line up.
 */
namespace Prinevia.Common.ViewModel
{
	public enum ViewModelState
	{
		Created,
		Unchanged,
		Modified,
		Removed
	}
}
