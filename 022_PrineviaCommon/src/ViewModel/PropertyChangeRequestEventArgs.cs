/*
 * Event data for a requested property change. The property name is read-only after construction
 * and stays null with the parameterless constructor, while Value and the free-form EventData stay
 * settable.
 */
using System;

namespace Prinevia.Common.ViewModel
{
    public class PropertyChangeRequestEventArgs : EventArgs
    {
        #region Fields

        private string _propertyName;        

        #endregion

        #region Properties

        public string PropertyName
        {
            get { return _propertyName; }
        }

        public object Value { get; set; }

        public object EventData { get; set; }

        #endregion

        #region Constructor

        public PropertyChangeRequestEventArgs()
            :base()
        {
        }

        public PropertyChangeRequestEventArgs(string propertyName, object value)
            : base()
        {
            _propertyName = propertyName;
            Value = value;
        }

        #endregion
    }
}
