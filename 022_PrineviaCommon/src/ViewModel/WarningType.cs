/*
 * Two kinds of warning, with values 0 and 1 in member order.
 */
namespace Prinevia.Common.ViewModel
{
	public enum WarningType
	{
		JustWarn,
		PropertyNotChanged

	}
}
