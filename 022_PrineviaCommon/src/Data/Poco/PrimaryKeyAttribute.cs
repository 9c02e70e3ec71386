using System;

namespace Prinevia.Common.Data.Poco
{
  /// <summary>
  /// A marker attribute that is allowed on properties only and holds no data.
  /// </summary>
  [AttributeUsage(AttributeTargets.Property)]
  public class PrimaryKeyAttribute : Attribute
  {
  }
}
