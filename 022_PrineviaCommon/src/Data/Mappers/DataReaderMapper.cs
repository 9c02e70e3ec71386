using System;
using System.Collections.Generic;
using System.Data;
using System.Reflection;

namespace Prinevia.Common.Data.Mappers
{
    /// <summary>
    /// Maps the reader's current row to an object (columns to settable properties of the same
    /// name, ignoring case) or to a dictionary. DBNull gives null or the default value.
    /// </summary>
    public class DataReaderMapper
    {
        private readonly IDataReader reader;

        public DataReaderMapper(IDataReader reader)
        {
            this.reader = reader;
        }

        public T MapToObject<T>() where T : new()
        {
            var result = new T();
            for (int i = 0; i < reader.FieldCount; i++)
            {
                var property = typeof(T).GetProperty(reader.GetName(i), BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
                if (property == null || !property.CanWrite) continue;
                var value = reader.GetValue(i);
                var type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
                if (value == DBNull.Value) value = null;
                else if (!type.IsInstanceOfType(value)) value = type.IsEnum ? Enum.ToObject(type, value) : Convert.ChangeType(value, type);
                property.SetValue(result, value);
            }
            return result;
        }

        public Dictionary<string, object> MapToDictionary()
        {
            var result = new Dictionary<string, object>();
            for (int i = 0; i < reader.FieldCount; i++) result[reader.GetName(i)] = reader.IsDBNull(i) ? null : reader.GetValue(i);
            return result;
        }
    }
}
