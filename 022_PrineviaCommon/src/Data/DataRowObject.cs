/*
 * Wraps a single DataRow so derived classes can expose typed properties over its columns that
 * report their own changes. Plain getters unbox the column value directly, and nullable getters
 * test for DBNull first. Plain setters write the value into the row, and nullable setters write
 * DBNull for null. The SetValue overloads tie these together: each reads the current value with
 * the matching getter and, only when the new value differs, writes it through the matching setter
 * and then raises PropertyChanged under the given property name. All state lives in the wrapped
 * row, and the object keeps no copy of any column value.
 */
using System;
using System.ComponentModel;
using System.Data;

namespace Prinevia.Common.Data
{
  public class DataRowObject : INotifyPropertyChanged
  {
    /// <summary>
    /// Held by reference, so every read and write goes straight to the row and is visible to
    /// anything else holding it, such as its DataTable.
    /// </summary>
    private DataRow fDataRow;            
    public event PropertyChangedEventHandler PropertyChanged;
    
    public DataRow DataRow
    {
      get { return fDataRow; }
    }

    /// <summary>
    /// The row is not checked here; a null row makes the first accessor call throw.
    /// </summary>
    public DataRowObject(DataRow dataRow)
    {   
      fDataRow = dataRow;
    }

    /// <summary>
    /// This is an unboxing cast, so the stored value must be exactly a bool. A DBNull, or a column
    /// of another type, throws InvalidCastException; nullable columns should use the nullable
    /// getters instead.
    /// </summary>
    protected bool GetBoolean(string columnName)
    {
      return (bool) fDataRow[columnName];
    }

    protected byte GetByte(string columnName)
    {
      return (byte) fDataRow[columnName];
    }

    protected DateTime GetDateTime(string columnName)
    {
      return (DateTime) fDataRow[columnName];
    }

    protected Guid GetGuid(string columnName)
    {
      return (Guid) fDataRow[columnName];
    }

    protected short GetInt16(string columnName)
    {
      return (short) fDataRow[columnName];
    }

    protected int GetInt32(string columnName)
    {
      return (int) fDataRow[columnName];
    }

    /// <summary>
    /// Example: a column holding DBNull gives null, and a column holding true gives true. Any other
    /// stored type still throws in GetBoolean.
    /// </summary>
    protected bool? GetNullableBoolean(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetBoolean(columnName);
    }

    protected byte? GetNullableByte(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetByte(columnName);
    }

    protected DateTime? GetNullableDateTime(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetDateTime(columnName);
    }

    protected Guid? GetNullableGuid(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetGuid(columnName);
    }

    protected short? GetNullableInt16(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetInt16(columnName);
    }

    protected int? GetNullableInt32(string columnName)
    {
      if (IsDBNull(columnName))
        return null;
      else
        return GetInt32(columnName);
    }

    protected string GetString(string columnName)
    {
      return (string) fDataRow[columnName];
    }

    /// <summary>
    /// Compares against the single DBNull instance, which is how DataRow marks a null column. An
    /// unknown column name throws from the row indexer.
    /// </summary>
    protected bool IsDBNull(string columnName)
    {
      return DBNull.Value.Equals(fDataRow[columnName]);
    }

    /// <summary>
    /// Nothing happens when no handler is attached. The argument is the property name passed in by
    /// SetValue, not the column name.
    /// </summary>
    protected void NotifyPropertyChanged(string info)
    {
      if (PropertyChanged != null)
        PropertyChanged(this, new PropertyChangedEventArgs(info));
    }

    protected void SetBoolean(string columnName, bool value)
    {
      fDataRow[columnName] = value;
    }     
  
    protected void SetByte(string columnName, byte value)
    {
      fDataRow[columnName] = value;
    }     

    protected void SetDateTime(string columnName, DateTime value)
    {
      fDataRow[columnName] = value;
    }     
    
    /// <summary>
    /// Every nullable setter routes its null case here.
    /// </summary>
    protected void SetDBNull(string columnName)
    {
      fDataRow[columnName] = DBNull.Value;
    }   
    
    protected void SetGuid(string columnName, Guid value)
    {
      fDataRow[columnName] = value;
    }     

    protected void SetInt16(string columnName, short value)
    {
      fDataRow[columnName] = value; 
    }     

    protected void SetInt32(string columnName, int value)
    {
      fDataRow[columnName] = value;
    }     

    /// <summary>
    /// Example: null stores DBNull.Value and true stores true. Reading back through
    /// GetNullableBoolean then returns null or true respectively.
    /// </summary>
    protected void SetNullableBoolean(string columnName, bool? value)
    {
      if (value.HasValue)
        SetBoolean(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetNullableByte(string columnName, byte? value)
    {
      if (value.HasValue)
        SetByte(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetNullableDateTime(string columnName, DateTime? value)
    {
      if (value.HasValue)
        SetDateTime(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetNullableGuid(string columnName, Guid? value)
    {
      if (value.HasValue)
        SetGuid(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetNullableInt16(string columnName, short? value)
    {
      if (value.HasValue)
        SetInt16(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetNullableInt32(string columnName, int? value)
    {
      if (value.HasValue)
        SetInt32(columnName, value.Value);
      else
        SetDBNull(columnName);
    }

    protected void SetString(string columnName, string value)
    {
      fDataRow[columnName] = value;
    }

    /// <summary>
    /// Reads through the non-nullable getter first, so the column must not hold DBNull at this
    /// point. Example: if the column holds true, passing true does nothing; passing false writes
    /// false and then raises PropertyChanged.
    /// </summary>
    protected void SetValue(string propertyName, string columnName, bool value)
    {
      if (GetBoolean(columnName) != value)
      {
        SetBoolean(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    /// <summary>
    /// Uses lifted comparison: null against null counts as equal and skips the write, while null
    /// against false counts as different, writes DBNull and notifies.
    /// </summary>
    protected void SetValue(string propertyName, string columnName, bool? value)
    {
      if (GetNullableBoolean(columnName) != value)
      {
        SetNullableBoolean(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, byte value)
    {
      if (GetByte(columnName) != value)
      {
        SetByte(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, byte? value)
    {
      if (GetNullableByte(columnName) != value)
      {
        SetNullableByte(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, DateTime value)
    {
      if (GetDateTime(columnName) != value)
      {
        SetDateTime(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, DateTime? value)
    {
      if (GetNullableDateTime(columnName) != value)
      {
        SetNullableDateTime(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }
    
    protected void SetValue(string propertyName, string columnName, Guid value)
    {
      if (GetGuid(columnName) != value)
      {
        SetGuid(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, Guid? value)
    {
      if (GetNullableGuid(columnName) != value)
      {
        SetNullableGuid(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, short value)
    {
      if (GetInt16(columnName) != value)
      {
        SetInt16(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, short? value)
    {
      if (GetNullableInt16(columnName) != value)
      {
        SetNullableInt16(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, int value)
    {
      if (GetInt32(columnName) != value)
      {
        SetInt32(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    protected void SetValue(string propertyName, string columnName, int? value)
    {
      if (GetNullableInt32(columnName) != value)
      {
        SetNullableInt32(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }

    /// <summary>
    /// The static string.Equals treats two nulls as equal, but GetString casts the stored value
    /// first, so a column holding DBNull throws before the comparison.
    /// </summary>
    protected void SetValue(string propertyName, string columnName, string value)
    {
      if (string.Equals(GetString(columnName), value) == false)
      {
        SetString(columnName, value);
        NotifyPropertyChanged(propertyName);
      }
    }
  }
}
