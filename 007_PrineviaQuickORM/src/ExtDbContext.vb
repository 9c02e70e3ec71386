' Runs SQL through ExtSqlCommand in one of two modes, fixed by the constructor: sharing one
' ExtSqlConnection, or handing a connection string to each command. Every string-based call builds
' a parameterised command with ExtSqlCommand.CreateWithParams and delegates to its command-based
' twin. That twin calls SetCommandConnection and then lets the command execute itself. Disposing
' the context disposes the shared connection, if there is one.
Imports System

Public Class ExtDbContext
  Implements IDbContext
  Implements IDisposable

  ''' <summary>
  ''' Exactly one of these two fields is set, depending on which constructor ran; m_connection being
  ''' Nothing is what marks disconnected mode.
  ''' </summary>
  Private m_connection As ExtSqlConnection
  Private m_connectionString As String

  Public Enum ExtDbContextConnectionType
    Connected
    Disconnected
  End Enum

  Public ReadOnly Property Connection As ExtSqlConnection
    Get
      Return m_connection
    End Get
  End Property

  ''' <summary>
  ''' In connected mode the connection's own string is returned, because m_connectionString is never
  ''' set in that mode.
  ''' </summary>
  Public ReadOnly Property ConnectionString As String Implements IDbContext.ConnectionString
    Get
      If m_connection IsNot Nothing Then
        Return m_connection.ConnectionString
      Else
        Return m_connectionString
      End If
    End Get
  End Property

  Public ReadOnly Property ConnectionType As ExtDbContextConnectionType
    Get
      If m_connection IsNot Nothing Then
        Return ExtDbContextConnectionType.Connected
      Else
        Return ExtDbContextConnectionType.Disconnected
      End If
    End Get
  End Property

  ''' <summary>
  ''' The context takes ownership of this connection: Dispose disposes it, so it cannot be reused
  ''' once the context is disposed.
  ''' </summary>
  Public Sub New(connection As ExtSqlConnection)
    MyBase.New()
    If connection Is Nothing Then
      Throw New ArgumentNullException("connection")
    End If
    m_connection = connection
  End Sub

  ''' <summary>
  ''' An empty string is rejected too, and it also raises ArgumentNullException rather than
  ''' ArgumentException.
  ''' </summary>
  Public Sub New(connectionString As String)
    MyBase.New()
    If String.IsNullOrEmpty(connectionString) Then
      Throw New ArgumentNullException("connectionString")
    End If
    m_connectionString = connectionString
  End Sub

  Public Function ExecuteNonQuery(command As ExtSqlCommand) As Integer Implements IDbContext.ExecuteNonQuery
    SetCommandConnection(command)
    Return command.ExecuteNonQuery()
  End Function

  Public Function ExecuteNonQuery(commandText As String, ParamArray params() As Object) As Integer Implements IDbContext.ExecuteNonQuery
    Dim command As ExtSqlCommand = ExtSqlCommand.CreateWithParams(commandText, params)
    Return Me.ExecuteNonQuery(command)
  End Function

  Public Function GetExtDataSet(command As ExtSqlCommand) As ExtDataSet Implements IDbContext.GetExtDataSet
    SetCommandConnection(command)
    Return command.GetExtDataSet()
  End Function

  Public Function GetExtDataSet(commandText As String, ParamArray params() As Object) As ExtDataSet Implements IDbContext.GetExtDataSet
    Dim command As ExtSqlCommand = ExtSqlCommand.CreateWithParams(commandText, params)
    Return Me.GetExtDataSet(command)
  End Function

  Public Function GetFirstDataRow(command As ExtSqlCommand) As DataRow Implements IDbContext.GetFirstDataRow
    SetCommandConnection(command)
    Return command.GetFirstDataRow()
  End Function

  Public Function GetFirstDataRow(commandText As String, ParamArray params() As Object) As DataRow Implements IDbContext.GetFirstDataRow
    Dim command As ExtSqlCommand = ExtSqlCommand.CreateWithParams(commandText, params)
    Return Me.GetFirstDataRow(command)
  End Function

  Public Function GetDataTable(command As ExtSqlCommand) As DataTable Implements IDbContext.GetDataTable
    SetCommandConnection(command)
    Return command.GetDataTable()
  End Function

  Public Function GetDataTable(commandText As String, ParamArray params() As Object) As DataTable Implements IDbContext.GetDataTable
    Dim command As ExtSqlCommand = ExtSqlCommand.CreateWithParams(commandText, params)
    Return Me.GetDataTable(command)
  End Function

  ''' <summary>
  ''' Overwrites whatever connection the caller set on the command; in disconnected mode the command
  ''' receives only the string.
  ''' </summary>
  Protected Sub SetCommandConnection(command As ExtSqlCommand)
    If (m_connection IsNot Nothing) Then
      command.Connection = m_connection
    Else
      command.ConnectionString = m_connectionString
    End If
  End Sub

  Private disposedValue As Boolean

  ''' <summary>
  ''' The disposing flag is not consulted; disposedValue ensures that repeated calls dispose the
  ''' connection only once, and in disconnected mode there is nothing to release.
  ''' </summary>
  Protected Overridable Sub Dispose(disposing As Boolean)
    If Not Me.disposedValue Then
      If m_connection IsNot Nothing Then
        m_connection.Dispose()
      End If
    End If
    Me.disposedValue = True
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Me.Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
End Class
