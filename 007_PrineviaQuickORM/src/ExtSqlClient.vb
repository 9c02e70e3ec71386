Imports System
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

''' <summary>
''' Run OpenSqlConnection before any command or BeginTransaction; each command uses the connection
''' field as it is.
''' </summary>
<Obsolete("Gebruik ExtSqlCommand in connected mode door een ExtSqlConnection er aan te koppelen.")>
Public Class ExtSqlClient
  Implements IDisposable

  Private m_command As String = Nothing
  Private m_connection As SqlConnection = Nothing
  Private m_transaction As SqlTransaction = Nothing
  Private m_connectionString As String = Nothing
  Private m_parameters As Collection(Of SqlParameter) = New Collection(Of SqlParameter)
  Private m_commandType As CommandType = CommandType.Text           ' Default = text
  ''' <summary>
  ''' -1 keeps the SqlCommand default timeout. Only ExecuteNonQuery applies this value.
  ''' </summary>
  Private m_commandTimeout As Integer = -1

  ''' <summary>
  ''' Gets or sets the Transact-SLQ statement or stored procedure to execute at the data source.
  ''' </summary>
  ''' <value>The Transact-SLQ statement or stored procedure to execute at the data source.</value>
  ''' <remarks>Default = Empty String ("")</remarks>
  Public Property CommandText As String
    Get
      Return m_command
    End Get
    Set(value As String)
      m_command = value
    End Set
  End Property

  ''' <summary>
  ''' Indicates or specifies how the CommandText property is to be interpreted.
  ''' </summary>
  ''' <value>One of the CommandType enumeration values, specifying how the CommandText property is interpreted.</value>
  ''' <remarks>Default = Text</remarks>
  Public Property CommandType As CommandType
    Get
      Return m_commandType
    End Get
    Set(value As CommandType)
      m_commandType = value
    End Set
  End Property

  Public Property ConnectionString As String
    Get
      Return m_connectionString
    End Get
    Set(value As String)
      m_connectionString = value
    End Set
  End Property

  Public ReadOnly Property Parameters As Collection(Of SqlParameter)
    Get
      Return m_parameters
    End Get
  End Property

  Public Property Transaction As SqlTransaction
    Get
      Return m_transaction
    End Get
    Set(value As SqlTransaction)
      m_transaction = value
    End Set
  End Property

  Public Sub New()
  End Sub

  Public Sub New(connectionString As String)
    m_connectionString = connectionString
  End Sub

  Public Sub AddSqlParameter(name As String, dbType As SqlDbType, size As Integer, value As Object)
    Dim param As SqlParameter = New SqlParameter(name, dbType, size)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As Boolean)
    ' The value is declared as TinyInt, not Bit.
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.TinyInt, 1)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As Byte())
    ' Value must not be Nothing; its length sets the parameter size.
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.VarBinary, value.Length)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As DateTime)
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.DateTime, 8)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As Decimal)
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.Decimal, 8)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As Int32)
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.Int, 4)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As Int64)
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.BigInt, 8)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub AddSqlParameter(name As String, value As String)
    ' Value must not be Nothing; its length sets the parameter size.
    Dim param As SqlParameter = New SqlParameter(name, SqlDbType.VarChar, value.Length)
    param.Value = value
    m_parameters.Add(param)
  End Sub

  Public Sub BeginTransaction()
    ' The transaction is also published through ExtSqlShared, so it is visible beyond this
    ' instance. Only CommitTransaction clears both. After RollbackTransaction the field still
    ' holds the transaction, and later commands attach it.
    m_transaction = m_connection.BeginTransaction()
    ExtSqlShared.PendingTransaction = m_transaction
  End Sub

  Public Sub CloseSqlConnection()
    If m_connection IsNot Nothing Then
      m_connection.Close()
    End If
  End Sub

  Public Sub CommitTransaction()
    m_transaction.Commit()
    m_transaction = Nothing
    ExtSqlShared.PendingTransaction = Nothing
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' This only closes the connection. ExtSqlShared.PendingTransaction is left as it was.
    Me.CloseSqlConnection()
  End Sub

  Public Sub OpenSqlConnection()
    ' The field is assigned before Open, so after a failed open it holds an unopened connection.
    ' CloseSqlConnection still accepts that.
    Try
      ' Create a new SqlConnection object.
      '----------------------------------
      m_connection = New SqlConnection()
      ' Assign the database connection string to the
      ' SqlConnection object's ConnectionString property.
      '--------------------------------------------
      m_connection.ConnectionString = m_connectionString
      ' Open a connection to the database.
      '--------------------------------
      m_connection.Open()
    Catch ex As Exception
      ' Every failure, including a missing connection string, surfaces as ApplicationException
      ' with the original kept as inner exception.
      Throw New ApplicationException(String.Format("SolveNorClient.OpenSqlConnection() : {0}", ex.Message), ex)
    End Try
  End Sub

  Public Sub RollbackTransaction()
    m_transaction.Rollback()
  End Sub

  Public Sub SetCommandTimeout(seconds As Integer)
    m_commandTimeout = seconds
  End Sub

  Public Function GetDataTable() As DataTable
    ' The statement is recorded before running, so it is still available when execution fails.
    ExtSqlShared.PendingSql = m_command

    ' Declare local variables;
    ' Declare a SqlDataAdapter object that you'll use to
    ' fill the DataTable with records.
    Dim da As SqlDataAdapter

    ' Declare a DataTable.
    Dim dt As New DataTable()

    ' Declare a SqlCommand object.
    Dim cmd As New SqlCommand()

    Try
      ' Set the SqlCommand object's properties.
      cmd.Connection = m_connection
      cmd.CommandText = m_command
      cmd.CommandType = m_commandType

      If m_transaction IsNot Nothing Then
        cmd.Transaction = m_transaction
      End If

      ' Voeg parameters toe.
      If m_parameters IsNot Nothing Then
        ' The parameter collection is never cleared. The same SqlParameter objects are added to
        ' each new command, and later additions accumulate across calls on one instance.
        For Each p As SqlParameter In m_parameters
          cmd.Parameters.Add(p)
        Next
      End If

      ' Maak het DataAdapter object dat we gebruiken
      ' om de rijen in de dataset te vullen.
      '------------------------------------------
      da = New SqlDataAdapter(cmd)

      ' Gebruik de DataAdapter om de DataTable te vullen.
      '----------------------------
      da.Fill(dt)

    Catch ex As Exception
      Throw New ApplicationException(ex.Message, ex)
    Finally
      cmd.Parameters.Clear()
      If da IsNot Nothing Then
        da.Dispose()
      End If
      cmd.Dispose()
    End Try

    ' A query with no rows returns an empty table, not Nothing.
    Return dt
  End Function

  Public Function GetFirstDataRow() As DataRow
    Dim dt As DataTable = GetDataTable()
    If dt.Rows.Count = 0 Then
      Return Nothing
    Else
      Return dt.Rows(0)
    End If
  End Function

  Public Function ExecuteNonQuery() As Integer
    ExtSqlShared.PendingSql = m_command

    ' Declare local variables;
    ' Declare a SqlCommand object.
    Dim cmd As New SqlCommand()

    Try
      '------------------------------
      ' Vul de SqlCommand object's eigenschappen.
      '------------------------------
      cmd.Connection = m_connection
      cmd.CommandText = m_command
      cmd.CommandType = m_commandType

      If m_transaction IsNot Nothing Then
        cmd.Transaction = m_transaction
      End If

      ' -1 is the sentinel for the default timeout.
      If m_commandTimeout <> -1 Then
        cmd.CommandTimeout = m_commandTimeout
      End If

      ' Voeg parameters toe.
      If m_parameters IsNot Nothing Then
        For Each p As SqlParameter In m_parameters
          cmd.Parameters.Add(p)
        Next
      End If

      ' Voer de statement uit.
      Return cmd.ExecuteNonQuery()
    Catch ex As Exception
      Throw New ApplicationException(ex.Message, ex)
    Finally
      ' Only the command is disposed; the connection stays open for the next call.
      cmd.Parameters.Clear()
      cmd.Dispose()
    End Try
  End Function

End Class
