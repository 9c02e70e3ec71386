Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data

''' <summary>
''' Holds command text, parameters and options. It runs on Connection when one is set; otherwise
''' each call opens its own connection from ConnectionString and closes it afterwards.
''' </summary>
Public Class ExtSqlCommand

	''' <summary>
	''' Shared by every instance. Only the plain SqlConnection overload of SetOptions reads it.
	''' The ExtSqlConnection overload always sends SET ARITHABORT ON.
	''' </summary>
	Public Shared Property SetArithAbort As Boolean = True

	Public Property CommandText As String
	Public Property Connection As ExtSqlConnection
	Public Property ConnectionString As String = ""
	Public ReadOnly Property InternalCommand As SqlCommand
	Public ReadOnly Property LastException As Exception
	Public Property StoredProcedure As Boolean

	Public ReadOnly Property Parameters As New Collection(Of SqlParameter)

	''' <summary>
	''' -1 means CommandTimeout is left at the SqlCommand default. Any other value, including 0,
	''' is copied onto every command built.
	''' </summary>
	Private _commandTimeout As Integer = -1

	Public Sub New(command As String)
		_CommandText = command
	End Sub

	Public Sub New(command As String, storedProcedure As Boolean)
		_CommandText = command
		_StoredProcedure = storedProcedure
	End Sub

	Public Sub New(command As String, storedProcedure As Boolean, connectionString As String)
		_CommandText = command
		_StoredProcedure = storedProcedure
		_ConnectionString = connectionString
	End Sub

	''' <summary>
	''' connection must not be Nothing, because its ConnectionString is read here.
	''' </summary>
	Public Sub New(connection As ExtSqlConnection, command As String)
		_Connection = connection
		_ConnectionString = connection.ConnectionString
		_CommandText = command
	End Sub

	Public Sub New(connection As ExtSqlConnection, command As String, storedProcedure As Boolean)
		_Connection = connection
		_ConnectionString = connection.ConnectionString
		_CommandText = command
		_StoredProcedure = storedProcedure
	End Sub

	''' <summary>
	''' This function adds a value putting the correct database type as parameter.
	''' </summary>
	''' <param name="name">The name of the parameter should include @.</param>
	''' <param name="dbType">The database type.</param>
	''' <param name="size">The size, because of the ORM, when size is known you can say 0.</param>
	Public Sub AddSqlParameter(name As String, dbType As SqlDbType, size As Integer, value As Object)
		Dim parameter As New SqlParameter(name, dbType, size)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Boolean)
		Dim parameter As New SqlParameter(name, SqlDbType.TinyInt, 1)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	''' <summary>
	''' value must not be Nothing, because its Length becomes the parameter size.
	''' </summary>
	Public Sub AddSqlParameter(name As String, value As Byte())
		Dim parameter As New SqlParameter(name, SqlDbType.VarBinary, value.Length)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Date)
		Dim parameter As New SqlParameter(name, SqlDbType.DateTime, 8)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Decimal)
		Dim parameter As New SqlParameter(name, SqlDbType.Decimal, 8)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Double)
		Dim parameter As New SqlParameter(name, SqlDbType.Float, 8)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Int32)
		Dim parameter As New SqlParameter(name, SqlDbType.Int, 4)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Long)
		Dim parameter As New SqlParameter(name, SqlDbType.BigInt, 8)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	''' <summary>
	''' Nothing and "" both give size 0, because VB compares a Nothing string as empty. For
	''' "abc" the size is 3.
	''' </summary>
	Public Sub AddSqlParameter(name As String, value As String)
		Dim size = 0
		If value <> Nothing Then size = value.Length
		Dim parameter As New SqlParameter(name, SqlDbType.VarChar, size)
		parameter.Value = If(CObj(value), DBNull.Value)
		_Parameters.Add(parameter)
	End Sub

	Public Sub AddSqlParameter(name As String, value As Guid)
		Dim parameter As New SqlParameter(name, SqlDbType.UniqueIdentifier, 16)
		parameter.Value = value
		_Parameters.Add(parameter)
	End Sub

	''' <summary>
	''' Sent as a table-valued parameter, so the DataTable's columns must match the server-side
	''' table type.
	''' </summary>
	Public Sub AddSqlParameter(name As String, value As DataTable)
		Dim parameter As New SqlParameter(name, value)
		parameter.SqlDbType = SqlDbType.Structured
		_Parameters.Add(parameter)
	End Sub

	Public Function ParameterExists(name As String) As Boolean
		For Each par In _Parameters
			If par.ParameterName = name Then
				Return True
			End If
		Next
		Return False
	End Function

	Public Sub SetCommandTimeout(seconds As Integer)
		_commandTimeout = seconds
	End Sub

	Public Sub UpdateInternalCommand()
		' A SqlParameter can belong to only one command's collection at a time. The old
		' command must release the shared instances before they are added again.
		If _InternalCommand IsNot Nothing Then
			_InternalCommand.Parameters.Clear()
		End If
		_InternalCommand = GetSqlCommand()
		If _Connection IsNot Nothing Then
			_InternalCommand.Connection = _Connection.Connection
			_InternalCommand.Transaction = _Connection.Transaction
		End If
	End Sub

	''' <summary>
	''' Parameters are positional and named p0, p1 and so on, so the text must use them in
	''' argument order. Each value is bound late, so its runtime type picks the AddSqlParameter
	''' overload. For example, (sql, 5, Nothing) adds p0 as Int 5 and p1 as VarChar DBNull.
	''' </summary>
	Public Shared Function CreateWithParams(command As String, ParamArray params() As Object) As ExtSqlCommand
		Dim exSqlC As New ExtSqlCommand(command)

		Dim i As Integer = 0
		For Each p In params
			If p IsNot Nothing Then
				exSqlC.AddSqlParameter($"p{i}", p)
			Else
				exSqlC.AddSqlParameter($"p{i}", SqlDbType.VarChar, 0, DBNull.Value)
			End If
			i += 1
		Next

		Return exSqlC
	End Function

	Public Function ExecuteNonQuery() As Integer
		If _Connection Is Nothing Then
			Return ExecuteNonQueryDisconnected()
		Else
			Return ExecuteNonQueryConnected()
		End If
	End Function

	''' <summary>
	''' Runs on the shared connection and leaves it open.
	''' </summary>
	Private Function ExecuteNonQueryConnected() As Integer
		' Set before execution, so after a failure it still holds the text that failed.
		ExtSqlShared.PendingSql = _CommandText
		Try
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(_Connection)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = _Connection.Connection
			' SqlClient refuses to run a command on a connection that has a pending local
			' transaction unless Transaction is assigned.
			If _Connection.Transaction IsNot Nothing Then
				_InternalCommand.Transaction = _Connection.Transaction
			End If

			Return _InternalCommand.ExecuteNonQuery()
		Finally
		End Try

	End Function

	''' <summary>
	''' The connection is closed in Finally, so it is released even when the command throws.
	''' </summary>
	Private Function ExecuteNonQueryDisconnected() As Integer
		ExtSqlShared.PendingSql = _CommandText

		Dim con As New SqlConnection
		Try
			con.ConnectionString = _ConnectionString
			con.Open()
			SetOptions(con)
			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = con

			Return _InternalCommand.ExecuteNonQuery()
		Finally
			con.Close()
			con.Dispose()
		End Try

	End Function

	''' <summary>
	''' Adds the same SqlParameter instances held in Parameters rather than copies.
	''' </summary>
	Private Function GetSqlCommand() As SqlCommand
		If _InternalCommand IsNot Nothing Then _InternalCommand.Parameters.Clear()
		Dim comm As New SqlCommand
		comm.CommandText = _CommandText
		comm.CommandType = If(_StoredProcedure = False, CommandType.Text, CommandType.StoredProcedure)
		If _commandTimeout <> -1 Then
			comm.CommandTimeout = _commandTimeout
		End If
		If _Parameters IsNot Nothing Then
			For Each p In _Parameters
				comm.Parameters.Add(p)
			Next
		End If
		Return comm
	End Function

	Public Function ExecuteDataTable() As System.Data.DataTable
		Return GetDataTable()
	End Function

	Public Function GetDataTable() As System.Data.DataTable
		' This sub will determine how we are going to create the datatable.
		' If a connection is set, then we are executing with the connection so
		' that the amount of sql calls is reduced. Making the database not work as hard
		If _Connection Is Nothing Then
			Return GetDataTableDisconnected()
		Else
			Return GetDataTableConnected()
		End If
	End Function

	''' <summary>
	''' Fill works on the already open shared connection and leaves it open.
	''' </summary>
	Private Function GetDataTableConnected() As System.Data.DataTable
		ExtSqlShared.PendingSql = _CommandText
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DT As New System.Data.DataTable
		Try
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(_Connection)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = _Connection.Connection
			If _Connection.Transaction IsNot Nothing Then
				_InternalCommand.Transaction = _Connection.Transaction
			End If

			SqlDA = New SqlClient.SqlDataAdapter(_InternalCommand)
			SqlDA.Fill(DT)
			Return DT
		Finally

		End Try
	End Function

	Private Function GetDataTableDisconnected() As System.Data.DataTable
		ExtSqlShared.PendingSql = _CommandText
		Dim Con As New SqlClient.SqlConnection
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DT As New System.Data.DataTable
		Try
			Con.ConnectionString = _ConnectionString
			Con.Open()
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(Con)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = Con

			SqlDA = New SqlClient.SqlDataAdapter(_InternalCommand)
			SqlDA.Fill(DT)
			Return DT
		Finally
			Con.Close()
			Con.Dispose()
		End Try
	End Function

	Public Function GetDataSet() As System.Data.DataSet
		' This sub will determine how we are going to create the dataset.
		' If a connection is set, then we are executing with the connection so
		' that the amount of sql calls is reduced. Making the database not work as hard
		If _Connection Is Nothing Then
			Return GetDataSetDisconnected()
		Else
			Return GetDataSetConnected()
		End If
	End Function

	Private Function GetDataSetConnected() As System.Data.DataSet
		ExtSqlShared.PendingSql = _CommandText
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DS As New System.Data.DataSet
		Try
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(_Connection)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = _Connection.Connection
			If _Connection.Transaction IsNot Nothing Then
				_InternalCommand.Transaction = _Connection.Transaction
			End If

			SqlDA = New SqlClient.SqlDataAdapter(_InternalCommand)
			SqlDA.Fill(DS)
			Return DS
		Finally

		End Try
	End Function

	Private Function GetDataSetDisconnected() As System.Data.DataSet
		ExtSqlShared.PendingSql = _CommandText
		Dim Con As New SqlClient.SqlConnection
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DS As New System.Data.DataSet
		Try
			Con.ConnectionString = _ConnectionString
			Con.Open()
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(Con)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = Con

			SqlDA = New SqlClient.SqlDataAdapter(_InternalCommand)
			SqlDA.Fill(DS)
			Return DS
		Finally
			Con.Close()
			Con.Dispose()
		End Try
	End Function

	''' <summary>
	''' A connection created here is kept in Connection, so later calls on this instance reuse
	''' it. This class never closes it.
	''' </summary>
	Public Function GetExtDataSet() As ExtDataSet
		' When there is no connection or the connection has no connectionstring?
		' We need to create on then
		If _Connection Is Nothing Then
			If Not String.IsNullOrEmpty(_ConnectionString) Then
				_Connection = New ExtSqlConnection(_ConnectionString)
				Return GetExtDataSetConnected()
			Else
				Return GetExtDataSetDisconnected()
			End If
		Else
			Return GetExtDataSetConnected()
		End If
	End Function

	Private Function GetExtDataSetConnected() As ExtDataSet
		ExtSqlShared.PendingSql = _CommandText
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DS As New ExtDataSet
		Try
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(_Connection)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = _Connection.Connection
			If _Connection.Transaction IsNot Nothing Then
				_InternalCommand.Transaction = _Connection.Transaction
			End If

			' InternalCommand is rebuilt and bound to the connection before this instance is
			' handed to DS.Fill.
			DS.Fill(Me)
			Return DS
		Finally

		End Try
	End Function

	Private Function GetExtDataSetDisconnected() As ExtDataSet
		ExtSqlShared.PendingSql = _CommandText
		Dim Con As New SqlClient.SqlConnection
		Dim SqlDA As SqlClient.SqlDataAdapter = Nothing
		Dim DS As New ExtDataSet
		Try
			Con.ConnectionString = _ConnectionString
			Con.Open()
			' Queries like with hints with IDENT_CURRENT() will not work when the previous SQL set the ARITHABORT to off
			SetOptions(Con)

			_InternalCommand = GetSqlCommand()
			_InternalCommand.Connection = Con

			DS.Fill(Me)
			Return DS
		Finally
			Con.Close()
			Con.Dispose()
		End Try
	End Function

	''' <summary>
	''' Returns Nothing when there are no rows; any rows after the first are ignored.
	''' </summary>
	Public Function GetFirstDataRow() As System.Data.DataRow
		Dim dt = GetDataTable()
		If dt.Rows.Count = 0 Then
			Return Nothing
		Else
			Return dt.Rows(0)
		End If
	End Function

	''' <summary>
	''' Returns -1 when there is no connection and no connection string, or when IDENT_CURRENT
	''' gives NULL, as it does for an unknown table. IDENT_CURRENT reports the last identity for
	''' the table from any session. Values above Int32 range make CInt throw.
	''' </summary>
	Public Function GetLastIdentityForTable(tableName As String) As Integer
		Dim ret As Integer = -1
		' If we are not connected we will create a temp connection the connect to the database.
		' This operation is not efficient so use this only when it is a one time function call.
		If _Connection Is Nothing Then
			If Not String.IsNullOrEmpty(_ConnectionString) Then
				Dim obj As New ExtSqlCommand("SELECT IDENT_CURRENT (@tableName) AS Current_Identity", False, _ConnectionString)
				' A Nothing table name is sent as "".
				obj.AddSqlParameter("@tableName", If(tableName, ""))
				Dim row = obj.GetFirstDataRow
				If row IsNot Nothing Then
					If DBNull.Value.Equals(row("Current_Identity")) = False Then ret = CInt(row("Current_Identity"))
				End If
			End If
		Else
			Dim obj As New ExtSqlCommand(_Connection, "SELECT IDENT_CURRENT (@tableName) AS Current_Identity")
			obj.AddSqlParameter("@tableName", If(tableName, ""))
			Dim row = obj.GetFirstDataRow
			If row IsNot Nothing Then
				If DBNull.Value.Equals(row("Current_Identity")) = False Then ret = CInt(row("Current_Identity"))
			End If
		End If
		Return ret
	End Function

	''' <summary>
	''' SET returns -1 from ExecuteNonQuery; 0 means the option was skipped.
	''' </summary>
	Private Function SetOptions(connection As SqlConnection) As Integer
		If SetArithAbort Then
			' To use database hints we have to set ARITHABORT to on 
			Dim command = connection.CreateCommand()
			command.CommandText = "SET ARITHABORT ON;"
			Return command.ExecuteNonQuery()
		End If
		Return 0
	End Function

	Private Function SetOptions(connection As ExtSqlConnection) As Integer
		' To use database hints we have to set ARITHABORT to on 
		Dim command = connection.Connection.CreateCommand
		command.CommandText = "SET ARITHABORT ON;"

		' Same transaction rule as the command itself; without it this SET fails while a
		' transaction is open.
		If connection.Transaction IsNot Nothing Then
			command.Transaction = connection.Transaction
		End If

		Return command.ExecuteNonQuery()
	End Function

End Class
