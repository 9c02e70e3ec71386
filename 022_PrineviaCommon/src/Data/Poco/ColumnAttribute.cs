/*
 * Maps a property to a named database column, optionally with an explicit DbType and size. Without
 * a type, Type stays null, so ColumnInfo derives it from the property type. Without a size, Size
 * stays 0.
 */
using System;
using System.Data;

namespace Prinevia.Common.Data.Poco
{
  [AttributeUsage(AttributeTargets.Property)]
  public class ColumnAttribute : Attribute
  {
    public string ColumnName
    {
      get { return m_columnName; }
    }
    private string m_columnName;
  
    public int Size
    {
      get { return m_size; }
    }
    private int m_size;

    public DbType? Type
    {
      get { return m_type; }
    }
    private DbType? m_type = null;
    
    public ColumnAttribute(string columnName)
    {
      m_columnName = columnName;
    }
    
    public ColumnAttribute(string columnName, DbType type)
    {
      m_columnName = columnName;
      m_type = type;
    }
    
    public ColumnAttribute(string columnName, DbType type, int size)
    {
      m_columnName = columnName;
      m_type = type;
      m_size = size;
    }
  }
}
