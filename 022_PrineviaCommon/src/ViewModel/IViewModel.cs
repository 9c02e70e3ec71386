/*
 * View model contract combining change notification, change tracking, a state and removal marking.
 */
using System.ComponentModel;

namespace Prinevia.Common.ViewModel
{
	public interface IViewModel : INotifyPropertyChanged, IChangeTracking
	{
		ViewModelState State { get; }
		void MarkAsRemoved();
	}
}
