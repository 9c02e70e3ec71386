/*
 * Raises PropertyChanged and keeps a dirty flag for IChangeTracking. Each OnPropertyChanged call
 * marks the object changed, and AcceptChanges clears the flag again; CallerMemberName supplies the
 * calling property's name when none is given.
 */
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace Prinevia.Common.ViewModel
{
    public class ChangeNotifier: INotifyPropertyChanged, IChangeTracking
    {
        protected bool _isChanged = false;

        #region INotifyPropertyChanged Members

        public event PropertyChangedEventHandler PropertyChanged;

        #endregion

        #region IChangeTracking Members

        public virtual bool IsChanged
        {
            get { return _isChanged; }
        }


        public virtual void AcceptChanges()
        {
            _isChanged = false;
        }

        protected void OnPropertyChanged([CallerMemberName] string propertyName = "")
        {
            // The flag is set even when no handler is subscribed.
            _isChanged = true;
            if (PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        #endregion
    }
}
