namespace Prinevia.Common.ViewModel
{
	/// <summary>
	/// Member order fixes the values at 0, 1, 2 and 3; reordering changes them.
	/// </summary>
	public enum ViewModelAttributes
	{
		AllowFocus,
		AllowWrite,
		MaxLength,
		IsEnabled
	}
}
