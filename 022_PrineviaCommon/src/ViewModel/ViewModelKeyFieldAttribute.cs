/*
 * Memberless marker attribute; without AttributeUsage it may decorate any target.
 */
using System;

namespace Prinevia.Common.ViewModel
{
   public class ViewModelKeyFieldAttribute:Attribute
    {
    }
}
