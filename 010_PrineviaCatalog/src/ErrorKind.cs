/*
 * Error codes, where None is an alias for NoError, so both equal zero.
 */
namespace Prinevia.Catalog
{
	public enum ErrorKind
	{
		NoError = 0,
		InCorrectLogindata,
		CreateCartItemFailed,
		OrderFailed,
		None = NoError
	}
}
