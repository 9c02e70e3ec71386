/*
 * Marks a property as an automatically generated identifier column.
 */
using System;

namespace Prinevia.Common.Data.Poco
{
  [AttributeUsage(AttributeTargets.Property)]
  public class AutoIdentifierAttribute : Attribute
  {
  }
}
