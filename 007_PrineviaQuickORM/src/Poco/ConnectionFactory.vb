Imports System.Configuration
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
        ' A configured connection name is replaced by its connection string, any other value is
        ' handed to SqlConnection unchanged. Each call returns a new, unopened connection that the
        ' caller must dispose.
        Dim connSettings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(_connectionStringOrName)
        Return New SqlConnection(If(connSettings IsNot Nothing, connSettings.ConnectionString, _connectionStringOrName))
    End Function
End Class
End Namespace
