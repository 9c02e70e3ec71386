/*
 * Builds the column mapping for one property by reading its attributes through reflection, once,
 * in the constructor. The name comes from ColumnAttribute or else from the property name. The type
 * comes from the attribute's explicit DbType or else from the property's CLR type. The size comes
 * from the attribute or stays 0. Separate marker attributes set the primary-key, auto-identifier
 * and ignore flags. Any failure while reading is rethrown as PocoMappingException, so callers deal
 * with one exception type.
 */
using System;
using System.Data;
using System.Reflection;

namespace Prinevia.Common.Data.Poco
{
  public class ColumnInfo
  {
    public string Name
    {
      get { return m_name; }
    }
    private string m_name;

    public DbType? ColumnType
    {
      get { return m_columnType; }
    }
    private DbType? m_columnType;

    public int Size
    {
      get { return m_size; }
    }
    private int m_size;

    public bool IsAutoIdentifier
    {
      get { return m_isAutoIdentifier; }
    }
    private bool m_isAutoIdentifier;
   
    public bool IsPrimaryKey
    {
      get { return m_isPrimaryKey; }
    }
    private bool m_isPrimaryKey;

    public bool Ignore
    {
      get { return m_ignore; }
    }
    private bool m_ignore;

    private PropertyInfo m_pi;

    /// <summary>
    /// The whole mapping is computed here, so the object is complete and immutable from the moment
    /// it is constructed.
    /// </summary>
    public ColumnInfo(PropertyInfo pi)
    {
      m_pi = pi;
      Initialize();
    }
    
    /// <summary>
    /// Wraps any reflection error with the inner exception kept.
    /// </summary>
    private void Initialize()
    {
      try
      {
        ColumnAttribute columnAttribute = GetColumnAttribute(m_pi);
        
        if (columnAttribute != null)
        {
          m_name = columnAttribute.ColumnName;
        }
        else
        {
          // Fallback: a property without ColumnAttribute maps to a column of the same name.
          m_name = m_pi.Name;
        }
        
        // An attribute that gives only a name still gets its type derived from the property type.
        if (columnAttribute != null && columnAttribute.Type.HasValue)
        {
          m_columnType = columnAttribute.Type;
        }
        else
        {
          m_columnType = GetDbType(m_pi.PropertyType);
        }

        // Without ColumnAttribute the size keeps its default of 0.
        if (columnAttribute != null)
        {
          m_size = columnAttribute.Size;
        }

        // Each flag is set only by the presence of its attribute and stays false otherwise.
        Attribute primaryKeyAttribute = Attribute.GetCustomAttribute(m_pi, typeof(PrimaryKeyAttribute)); 
        if (primaryKeyAttribute != null)
        {
          m_isPrimaryKey = true;
        }

        Attribute autoIdentifierAttribute = Attribute.GetCustomAttribute(m_pi, typeof(AutoIdentifierAttribute)); 
        if (autoIdentifierAttribute != null)
        {
          m_isAutoIdentifier = true;
        }

        Attribute ignoreAttribute = Attribute.GetCustomAttribute(m_pi, typeof(IgnoreAttribute));
        if (ignoreAttribute != null)
        {
          m_ignore = true;
        }
      }
      catch (Exception e)
      {
        throw new PocoMappingException("Error reading column information", e);
      }  
    }

    /// <summary>
    /// Returns the first ColumnAttribute found on the property, or null when there is none.
    /// </summary>
    private ColumnAttribute GetColumnAttribute(PropertyInfo pi)
    {
      Attribute[] attributes = Attribute.GetCustomAttributes(pi);
      foreach (Attribute attribute in attributes)
      {
        if (attribute is ColumnAttribute)
          return (ColumnAttribute) attribute;
      }

      return null;
    }
    
    /// <summary>
    /// Nullable types map to the same DbType as their underlying type. Enums and any other type
    /// not listed fall through to String.
    /// </summary>
    private DbType GetDbType(Type type)
    {
      // byte[] is matched as its own type, so it maps to Binary rather than falling through to
      // String.
      if (type == typeof(string))
        return DbType.String;
      else if (type == typeof(bool))
        return DbType.Boolean;
      else if (type == typeof(bool?))
        return DbType.Boolean;
      else if (type == typeof(byte))
        return DbType.Byte;
      else if (type == typeof(byte?))
        return DbType.Byte;
      else if (type == typeof(byte[]))
        return DbType.Binary;
      else if (type == typeof(DateTime))
        return DbType.DateTime;
      else if (type == typeof(DateTime?))
        return DbType.DateTime;
      else if (type == typeof(decimal))
        return DbType.Decimal;
      else if (type == typeof(decimal?))
        return DbType.Decimal;
      else if (type == typeof(double))
        return DbType.Double;
      else if (type == typeof(double?))
        return DbType.Double;
      else if (type == typeof(short))
        return DbType.Int16;
      else if (type == typeof(short?))
        return DbType.Int16;
      else if (type == typeof(int))
        return DbType.Int32;
      else if (type == typeof(int?))
        return DbType.Int32;
      else if (type == typeof(long))
        return DbType.Int64;
      else if (type == typeof(long?))
        return DbType.Int64;
      else if (type == typeof(Guid))
        return DbType.Guid;
      else if (type == typeof(Guid?))
        return DbType.Guid;
      else
        return DbType.String; //anders gebruiken we gewoon string
    }
    
  }
}
