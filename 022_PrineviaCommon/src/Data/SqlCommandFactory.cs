/*
 * Builds a SqlCommand whose positional arguments become parameters named p0, p1 and so on, typed
 * from the runtime type of each value.
 */
using System.Data;
using System.Data.SqlClient;

namespace Prinevia.Common.Data
{
  public class SqlCommandFactory
  {
    public static SqlCommand CreateCommand(string commandText, CommandType commandType, params object[] parameters)
    {
      SqlCommand command = new SqlCommand();
      command.CommandText = commandText;      
      command.CommandType = commandType;

      // Example: arguments ("abc", 5) yield p0 as NVarChar with size 3 and p1 as Int, which the
      // SQL text refers to as @p0 and @p1.
      int i = 0;
      foreach (object parameter in parameters)
      {
        string name = string.Format("p{0}", i);
        command.Parameters.Add(CreateParameter(name, parameter));
        i++;
      }

      return command;
    }

    /// <summary>
    /// The branch chosen sets an explicit SqlDbType and size. A value of a type not listed, such as
    /// float or byte, keeps the default type, which SqlParameter then infers from the value.
    /// </summary>
    private static SqlParameter CreateParameter(string name, object value)
    {
      SqlParameter parameter = new SqlParameter();
      parameter.ParameterName = name;
            
      if (value is short) 
      {
        parameter.SqlDbType = SqlDbType.SmallInt;
        parameter.Size = 2;                
      }
      else if (value is int)
      {
        parameter.SqlDbType = SqlDbType.Int;
        parameter.Size = 4;                
      }
      else if (value is long) 
      {
        parameter.SqlDbType = SqlDbType.BigInt;
        parameter.Size = 8;                
      }
      else if (value is string) 
      {
        parameter.SqlDbType = SqlDbType.NVarChar;
        // The size is the exact length of this value, so each distinct string length gives a
        // differently sized parameter.
        parameter.Size = ((string) value).Length;                        
      }
      else if (value is bool) 
      {
        // Booleans are declared as TinyInt rather than Bit.
        parameter.SqlDbType = SqlDbType.TinyInt;
        parameter.Size = 1;                
      }
      else if (value is byte[]) 
      {
        parameter.SqlDbType = SqlDbType.VarBinary;
        parameter.Size = ((byte[]) value).Length;                                
      }
      else if (value is System.DateTime) 
      {
        parameter.SqlDbType = SqlDbType.DateTime;
        parameter.Size = 8;
      }
      else if (value is decimal) 
      {
        parameter.SqlDbType = SqlDbType.Decimal;
        parameter.Size = 8;
      }
      else if (value is double) 
      {
        parameter.SqlDbType = SqlDbType.Float;
        parameter.Size = 8;
      }
      else if (value is System.Guid) 
      {
        parameter.SqlDbType = SqlDbType.UniqueIdentifier;
        parameter.Size = 16;
      }
      // A null argument matches none of the branches, so it is sent as DBNull with no explicit
      // type.
      parameter.Value = value ?? System.DBNull.Value;
      return parameter;
    }
  }
}
