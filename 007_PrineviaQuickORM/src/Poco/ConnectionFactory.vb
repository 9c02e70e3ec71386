Imports System.Data
Imports System.Data.SqlClient

Namespace Poco
  ''' <summary>
  ''' default implementation for a connectionFacetory
  ''' </summary>
  ''' <remarks></remarks>
Public Class ConnectionFactory
    Implements IConnectionFactory
    Private _connectionStringOrName As String
    Public Sub New(ByVal connectionStringOrName As String)
        Me._connectionStringOrName = connectionStringOrName
    End Sub
    Public Function CreateConnection() As IDbConnection Implements IConnectionFactory.CreateConnection
        ' The value is handed to SqlConnection unchanged. Each call returns a new, unopened
        ' connection that the caller must dispose.
        Return New SqlConnection(_connectionStringOrName)
    End Function
End Class
End Namespace
