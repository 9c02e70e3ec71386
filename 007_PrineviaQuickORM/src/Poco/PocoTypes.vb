Imports System.Data
Imports System.Reflection

Namespace Poco
Public Interface IConnectionFactory
    Function CreateConnection() As IDbConnection
End Interface

<AttributeUsage(AttributeTargets.Property)>
Public Class PrimaryKeyAttribute
    Inherits Attribute
End Class

<AttributeUsage(AttributeTargets.Property)>
Public Class IgnoreAttribute
    Inherits Attribute
End Class

Public Class PocoMappingException
    Inherits Exception
    Public Sub New(message As String, innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class

<AttributeUsage(AttributeTargets.Class)>
Public Class TableName
    Inherits Attribute
    Public ReadOnly Property Value As String
    Public Sub New(tableName As String)
        _Value = tableName
    End Sub
End Class

Public Interface IDatabase
    Inherits IDisposable
    ''' <summary>
    ''' Runs sql on the database's connection and returns one new T per row read.
    ''' </summary>
    Function Query(Of T As New)(sql As String) As List(Of T)
End Interface

Public Class DatabaseFactory
    ''' <summary>
    ''' Factory built from the connection string; GetDatabase takes its connections from here.
    ''' </summary>
    Private ReadOnly _factory As IConnectionFactory
    Public Sub New(connectionString As String)
        _factory = New ConnectionFactory(connectionString)
    End Sub
    ''' <summary>
    ''' Each call gets a new connection from the factory, and the returned IDatabase owns it:
    ''' disposing the database disposes that connection.
    ''' </summary>
    Public Function GetDatabase() As IDatabase
        Return New Database(_factory.CreateConnection())
    End Function

    ''' <summary>
    ''' Fills one T per row, matching columns to properties by ColumnInfo.Name; Ignore properties stay unset.
    ''' </summary>
    Private Class Database
        Implements IDatabase
        Private ReadOnly _connection As IDbConnection
        Public Sub New(connection As IDbConnection)
            _connection = connection
        End Sub
        Public Function Query(Of T As New)(sql As String) As List(Of T) Implements IDatabase.Query
            ' The connection is opened on first use, and an already open connection is reused
            ' across later queries.
            If _connection.State <> ConnectionState.Open Then _connection.Open()
            Dim result As New List(Of T)
            Using cmd = _connection.CreateCommand()
                cmd.CommandText = sql
                Using reader = cmd.ExecuteReader()
                    ' Column names map to ordinals case-insensitively. If two columns share a
                    ' name, such as Id from two joined tables at ordinals 0 and 3, the later
                    ' ordinal 3 wins.
                    Dim ordinals As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                    For i = 0 To reader.FieldCount - 1
                        ordinals(reader.GetName(i)) = i
                    Next
                    Dim columns As New List(Of KeyValuePair(Of PropertyInfo, Integer))
                    ' Only writable, non-ignored properties whose ColumnInfo name matches a result
                    ' column are filled; the rest keep whatever the T constructor gave them.
                    For Each p In GetType(T).GetProperties()
                        Dim c As New ColumnInfo(p)
                        If p.CanWrite AndAlso Not c.Ignore AndAlso ordinals.ContainsKey(c.Name) Then columns.Add(New KeyValuePair(Of PropertyInfo, Integer)(p, ordinals(c.Name)))
                    Next
                    While reader.Read()
                        Dim item As New T
                        For Each c In columns
                            ' DBNull leaves the property untouched. Other values are assigned
                            ' exactly as the reader returns them, with no conversion, so the
                            ' property type must accept the provider's value type.
                            If Not reader.IsDBNull(c.Value) Then c.Key.SetValue(item, reader.GetValue(c.Value), Nothing)
                        Next
                        result.Add(item)
                    End While
                End Using
            End Using
            Return result
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            _connection.Dispose()
        End Sub
    End Class
End Class
End Namespace
