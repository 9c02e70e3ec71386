using System;

namespace Prinevia.Common.Data.Poco
{
  /// <summary>
  /// An exception that always pairs a message with the inner exception that caused it.
  /// </summary>
  public class PocoMappingException : Exception
  {
    public PocoMappingException(string message, Exception innerException) : base(message, innerException)
    {
    }
  }
}
