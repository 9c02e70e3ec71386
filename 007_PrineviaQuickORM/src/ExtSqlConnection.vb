' Wraps one SqlConnection that is opened as soon as the object is built, plus at most one current
' SqlTransaction. Both constructors store the connection string and then call OpenConnection,
' which first runs CloseConnection so any earlier transaction and connection are disposed.
' ExtSqlCommand reads Connection and Transaction to enlist its commands. Dispose ends up in
' CloseConnection.
Imports System.Data.SqlClient
Public Class ExtSqlConnection
	Implements IDisposable

	Public ReadOnly Property Connection As SqlConnection
	Public ReadOnly Property ConnectionString As String
	Public ReadOnly Property Transaction As SqlTransaction

	Public Sub New(
				connectionString As String)

		_ConnectionString = connectionString
		OpenConnection()
	End Sub

	Public Sub New(serverName As String, databaseName As String, userName As String, password As String)
		_ConnectionString = CreateConnectionString(serverName, databaseName, userName, password)
		OpenConnection()
	End Sub

	Public Sub BeginTransaction()
		' The new transaction replaces the Transaction reference that commands pick up. Later
		' commands built against this object then run inside it.
		_Transaction = _Connection.BeginTransaction(IsolationLevel.ReadCommitted)
	End Sub

	Public Sub CloseConnection()
		' The transaction is disposed before its connection. Both are set to Nothing, so repeated
		' calls do nothing and Connection reads Nothing afterwards.
		If _Transaction IsNot Nothing Then
			_Transaction.Dispose()
			_Transaction = Nothing
		End If
		If _Connection IsNot Nothing Then
			_Connection.Dispose()
			_Connection = Nothing
		End If
	End Sub

	Public Sub CommitTransaction()
		' BeginTransaction must have run first, or _Transaction is Nothing and this call throws.
		' The reference stays set after the commit until CloseConnection clears it.
		_Transaction.Commit()
	End Sub

	Public Shared Function CreateConnectionString(serverName As String, databaseName As String, userName As String, password As String) As String
		' Each of the four parts is required, and the first empty one found throws.
		If String.IsNullOrEmpty(userName) Then Throw New Exception("The username is not filled in.")
		If String.IsNullOrEmpty(password) Then Throw New Exception("The password is not filled in.")
		If String.IsNullOrEmpty(databaseName) Then Throw New Exception("The databasename is not filled in.")
		If String.IsNullOrEmpty(serverName) Then Throw New Exception("The servername is not filled in.")

		' Builds a SQL-authentication string with the values inserted exactly as given.
		Return "Data Source=" & serverName & ";User ID=" & userName & ";Password=" & password & ";Initial Catalog=" & databaseName
	End Function

	Private Sub OpenConnection()
		CloseConnection()
		' Open connection to the database
		_Connection = New SqlConnection(_ConnectionString)
		_Connection.Open()
	End Sub


	Public Sub RollbackTransaction()
		_Transaction.Rollback()
	End Sub

#Region "IDisposable Support"
	' The standard Dispose pattern implementation.

	Private disposedValue As Boolean ' To detect redundant calls

	Protected Overridable Sub Dispose(disposing As Boolean)
		' disposedValue makes only the first Dispose call close the connection.
		If Not Me.disposedValue Then
			CloseConnection()
		End If
		Me.disposedValue = True
	End Sub

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region

End Class
