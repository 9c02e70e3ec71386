' Declares a self-contained SQL command that holds its text, connection string, parameter list and
' stored-procedure flag, and can run as a non-query, return a DataTable or return only the first
' row.
Imports System.Data.SqlClient
Imports System.Collections.ObjectModel

''' <summary>
''' Contract for a single SQL command that carries its own connection string and parameter list,
''' independent of ALDETOR_DBConnection.
''' </summary>
Public Interface ISolveNorCommand

    Property CommandText As String
    Property ConnectionString As String
    ReadOnly Property Parameters As Collection(Of SqlParameter)
    Property StoredProcedure As Boolean
    ''' <summary>
    ''' This overload sets type and size explicitly; the typed overloads below let callers pass a
    ''' value directly.
    ''' </summary>
    Sub AddSqlParameter(name As String, dbType As SqlDbType, size As Integer, value As Object)
    Sub AddSqlParameter(name As String, value As Boolean)
    Sub AddSqlParameter(name As String, value As Byte())
    Sub AddSqlParameter(name As String, value As DateTime)
    Sub AddSqlParameter(name As String, value As Decimal)
    Sub AddSqlParameter(name As String, value As Integer)
    Sub AddSqlParameter(name As String, value As Single)
    Sub AddSqlParameter(name As String, value As String)
    Sub AddSqlParameter(param As SqlParameter)
    Sub SetCommandTimeout(seconds As Integer)
    Sub SetConnectionStringByName(name As String)
    Function ExecuteNonQuery() As Integer
    Function GetDataTable() As DataTable
    Function GetFirstDataRow() As DataRow

End Interface
