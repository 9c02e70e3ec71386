/*
 * Exception for a view model validation failure that can name the failing property; PropertyName
 * stays null when the single-argument constructor is used.
 */
using System;

namespace Prinevia.Common.ViewModel
{
    public class ViewModelValidationException : Exception
    {
        public string PropertyName
        {
            get;
            protected set;
        }

        public ViewModelValidationException(string message):base(message)
        {
        }

        public ViewModelValidationException(string message, string propertyName):base(message)
        {
            this.PropertyName = propertyName;
        }
    }
}
