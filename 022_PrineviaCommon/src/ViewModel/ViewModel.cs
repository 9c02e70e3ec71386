/*
 * Base view model that keeps property values in a name-keyed bag and per-property metadata in a
 * dictionary of ViewModelAttributes. Derived classes write through SetValue, which stores only
 * changed values and calls NotifyChange. NotifyChange raises PropertyChanged, reruns SetAttributes
 * and moves an Unchanged model to Modified. State starts as Created, becomes Unchanged through
 * AcceptChanges or Clear, and becomes Removed through MarkAsRemoved; IsChanged is true in every
 * state but Unchanged.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace Prinevia.Common.ViewModel
{
    public class ViewModel : IViewModel, INotifyPropertyChanged, IChangeTracking, IViewModelValidator
    {
        #region Fields
        /// <summary>
        /// Outer key is the property name; the inner dictionary maps each attribute to its value
        /// and is filled by SetAttribute.
        /// </summary>
        private Dictionary<string, Dictionary<ViewModelAttributes, object>> _attributes = new Dictionary<string, Dictionary<ViewModelAttributes, object>>();

        private Dictionary<string, object> _bag = new Dictionary<string, object>();
        private ViewModelState _state = ViewModelState.Created;
        #endregion

        public event PropertyChangedEventHandler PropertyChanged;

        public virtual ViewModelState State
        {
            get { return _state; }
        }

        public bool IsChanged
        {
            get { return (_state != ViewModelState.Unchanged); }
        }

        /// <summary>
        /// SetAttributes is virtual and runs here, so an override executes before the derived
        /// constructor body has set its own fields.
        /// </summary>
        public ViewModel()
        {
            this.SetAttributes();
        }

        /// <summary>
        /// Notifies with the name "State", which NotifyChange treats specially, so accepting does
        /// not flip the state back to Modified.
        /// </summary>
        public virtual void AcceptChanges()
        {
            this._state = ViewModelState.Unchanged;
            this.NotifyChange("State");
        }

        /// <summary>
        /// Unlike AcceptChanges, raises no PropertyChanged.
        /// </summary>
        public void MarkAsRemoved()
        {
            this._state = ViewModelState.Removed;
        }

        /// <summary>
        /// Empties the values but keeps the attributes; the state is Unchanged afterwards.
        /// </summary>
        public virtual void Clear()
        {
            this._bag.Clear();
            this._state = ViewModelState.Unchanged;
            this.NotifyChange("State");
        }


        protected void NotifyChange(string propertyName)
        {
            if (this.PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
            // Any other name reruns SetAttributes, so attributes can follow the current values,
            // and promotes Unchanged to Modified; Created and Removed stay as they are.
            if (!propertyName.Equals("State"))
            {
                SetAttributes();
                if (this._state == ViewModelState.Unchanged) this._state = ViewModelState.Modified;
            }
        }
         
        /// <summary>
        /// A missing key gives defaultValue. A stored value of another type makes the cast throw,
        /// and so does a stored null when T is a value type.
        /// </summary>
        public T GetValue<T>(string propertyName, T defaultValue = default(T))
        {
            if (this._bag.ContainsKey(propertyName))
            {
                return (T)this._bag[propertyName];
            }
            else return defaultValue;
        }

        /// <summary>
        /// The regex is unanchored and case-sensitive, so "Name" also selects "FirstName". The
        /// result is a new dictionary, so editing it leaves the bag unchanged.
        /// </summary>
        public Dictionary<string, object> GetValuesByRegex(string propertyRegex)
        {
            Regex r = new Regex(propertyRegex);

            return _bag.Where(p => r.IsMatch(p.Key)).ToDictionary(p => p.Key, p => p.Value);
        }

        /// <summary>
        /// Sets the value.
        /// </summary>
        /// <param name="propertyName">Name of the property.</param>
        /// <param name="value">The value.</param>
        protected void SetValue(string propertyName, object value)
        {
            // Stores and notifies when the key is new, when the stored value is null, or when
            // Equals reports a difference. E.g. setting 5 over a stored 5 does nothing, while null
            // over null still notifies.
            if (!(this._bag.ContainsKey(propertyName) && this._bag[propertyName] != null) || !this._bag[propertyName].Equals(value))
            {
                this._bag[propertyName] = value;
                this.NotifyChange(propertyName);
            }
        }

        /// <summary>
        /// Gets the attribute.
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="propertyName">Name of the property.</param>
        /// <param name="attribute">The attribute.</param>
        /// <returns></returns>
        public T GetAttribute<T>(string propertyName, ViewModelAttributes attribute)
        {
            // A missing property or attribute gives default(T) instead of throwing; HasAttribute
            // tells that apart from a stored default.
            if (!this._attributes.ContainsKey(propertyName)) return default(T);
            Dictionary<ViewModelAttributes, object> attributes = this._attributes[propertyName];
            if (!attributes.ContainsKey(attribute)) return default(T);
            return (T)(attributes[attribute]);
        }

        /// <summary>
        /// Has the attribute?
        /// </summary>
        /// <param name="propertyName">Name of the property.</param>
        /// <param name="attribute">The attribute.</param>
        /// <returns></returns>
        public bool HasAttribute(string propertyName, ViewModelAttributes attribute)
        {
            if (!this._attributes.ContainsKey(propertyName)) return false;
            Dictionary<ViewModelAttributes, object> attributes = this._attributes[propertyName];
            if (!attributes.ContainsKey(attribute)) return false;
            return true;
        }

        /// <summary>
        /// Sets the attribute.
        /// </summary>
        /// <param name="propertyName">Name of the property.</param>
        /// <param name="attribute">The attribute.</param>
        /// <param name="value">The value.</param>
        public void SetAttribute(string propertyName, ViewModelAttributes attribute, object value)
        {
            // Creates the inner dictionary on first use and overwrites an existing attribute
            // value; no change notification is raised.
            Dictionary<ViewModelAttributes, object> attributes = null;
            if (!this._attributes.ContainsKey(propertyName))
            {
                attributes = new Dictionary<ViewModelAttributes, object>();
                this._attributes.Add(propertyName, attributes);
            }
            else
            {
                attributes = this._attributes[propertyName];
            }

            if (!attributes.ContainsKey(attribute))
            {
                attributes.Add(attribute, value);
            }
            else
            {
                attributes[attribute] = value;
            }
        }

        /// <summary>
        /// Gets the contents.
        /// </summary>
        /// <returns></returns>
        public string GetContents()
        {
            StringBuilder builder = new StringBuilder();
            // Writes the type name, then each bag entry as "key : value", followed by an
            // "Attributes :" line when that key has attributes; attributes of keys without a value
            // are not listed.
            builder.AppendLine(this.GetType().ToString());
            foreach (string key in this._bag.Keys)
            {
                builder.AppendLine(string.Format("{0} : {1}", key, this._bag[key]));
                if (this._attributes.ContainsKey(key))
                {
                    builder.Append("Attributes :");
                    Dictionary<ViewModelAttributes, object> attributes = this._attributes[key];
                    foreach (ViewModelAttributes attribute in attributes.Keys)
                    {
                        builder.AppendFormat(" [{0} : {1}] ", attribute, attributes[attribute]);
                    }
                    builder.AppendLine();
                }
            }
            return builder.ToString();
        }

        /// <summary>
        /// Empty hook for overrides to fill attributes via SetAttribute; it runs from the
        /// constructor and after every change except to "State".
        /// </summary>
        protected virtual void SetAttributes()
        {
        }

        /// <summary>
        /// Validate ViewModel data.
        /// </summary>
        public void Validate()
        {
            this.DoValidation();
        }

        /// <summary>
        /// Do ViewModel data validation.
        /// </summary>
        protected virtual void DoValidation()
        {
        }
    }
}
