' Holds one SQL statement or stored procedure name with its parameters, connection string and
' optional timeout, and runs it on a new connection for each call. Callers build the instance, set
' the connection string through a constructor, the property or SetConnectionStringByName, add
' parameters with the AddSqlParameter overloads, and then call ExecuteNonQuery, GetDataTable or
' GetFirstDataRow. Each run attaches the shared parameter collection to a fresh SqlCommand and
' detaches it again in Finally, so the same instance can be run more than once. ExecuteNonQuery
' reports failure through HasError and LastException with a return of -1, while GetDataTable and
' GetFirstDataRow let exceptions reach the caller.
Imports System.Collections.ObjectModel
Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' Biedt de standaard procedures voor het uitvoeren van SQL-statements.
''' </summary>
''' <remarks>
''' Voer een (SQL)statement uit en krijg de resultaten terug in een DataTable. Indien extra
''' controle (overzicht) gewenst is kan gebruik worden gemaakt van de properties.
''' </remarks>
''' <version number="1.0" date="2005-07-01">
''' Eerste release
''' </version>
Public Class SolveNorCommand
    Implements ISolveNorCommand

    ''' <summary>
    ''' Run as a stored procedure name when m_storedProcedure is True, otherwise as plain command
    ''' text.
    ''' </summary>
    Private m_command As String = Nothing
    Private m_storedProcedure As Boolean = False
    Private m_parameters As Collection(Of SqlParameter) = New Collection(Of SqlParameter)
    Private m_connectionString As String = ""
    ''' <summary>
    ''' -1 means the SqlCommand default timeout is kept; any other value, including 0, is copied
    ''' onto the command.
    ''' </summary>
    Private m_commandTimeout As Integer = -1

    ''' <summary>
    ''' Only ExecuteNonQuery writes these. HasError is cleared at the start of each run, but
    ''' LastException is only replaced on failure, so read it only while HasError is True.
    ''' </summary>
    Private m_lastException As Exception
    Private m_hasError As Boolean

    Public Sub New(ByVal command As String)
        Me.m_command = command
    End Sub

    Public Sub New(ByVal command As String, ByVal storedProcedure As Boolean)
        Me.m_command = command
        Me.m_storedProcedure = storedProcedure
    End Sub
    Public Sub New(ByVal command As String, ByVal storedProcedure As Boolean, ByVal connectionString As String)
        Me.m_command = command
        Me.m_storedProcedure = storedProcedure
        Me.m_connectionString = connectionString
    End Sub

    Public Property CommandText() As String Implements ISolveNorCommand.CommandText
        Get
            Return Me.m_command
        End Get
        Set(ByVal value As String)
            Me.m_command = value
        End Set
    End Property

    Public Property ConnectionString() As String Implements ISolveNorCommand.ConnectionString
        Get
            Return Me.m_connectionString
        End Get
        Set(ByVal value As String)
            Me.m_connectionString = value
        End Set
    End Property

    Public Property StoredProcedure() As Boolean Implements ISolveNorCommand.StoredProcedure
        Get
            Return Me.m_storedProcedure
        End Get
        Set(ByVal value As Boolean)
            Me.m_storedProcedure = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As Collection(Of SqlParameter) Implements ISolveNorCommand.Parameters
        Get
            Return Me.m_parameters
        End Get
    End Property

    Public Property LastException() As System.Exception
        Get
            Return Me.m_lastException
        End Get
        Set(ByVal value As System.Exception)
            Me.m_lastException = value
        End Set
    End Property

    Public Property HasError() As Boolean
        Get
            Return Me.m_hasError
        End Get
        Set(ByVal value As Boolean)
            Me.m_hasError = value
        End Set
    End Property

    Public Sub AddSqlParameter(ByVal name As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal value As Object) Implements ISolveNorCommand.AddSqlParameter

        Dim sqlParam As New SqlParameter(name, dbType, size)

        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Boolean) Implements ISolveNorCommand.AddSqlParameter
        Dim sqlParam As New SqlParameter(name, SqlDbType.TinyInt, 1)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Byte()) Implements ISolveNorCommand.AddSqlParameter
        ' The size comes from the array length, so a Nothing array throws here rather than
        ' becoming a database null.
        Dim sqlParam As New SqlParameter(name, SqlDbType.VarBinary, value.Length)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Date) Implements ISolveNorCommand.AddSqlParameter
        Dim sqlParam As New SqlParameter(name, SqlDbType.DateTime, 8)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)
    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Decimal) Implements ISolveNorCommand.AddSqlParameter
        Dim sqlParam As New SqlParameter(name, SqlDbType.Decimal, 9)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)
    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Integer) Implements ISolveNorCommand.AddSqlParameter
        Dim sqlParam As New SqlParameter(name, SqlDbType.Int, 4)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)
    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Single) Implements ISolveNorCommand.AddSqlParameter
        Dim sqlParam As New SqlParameter(name, SqlDbType.Real, 8)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal value As String) Implements ISolveNorCommand.AddSqlParameter
        ' The size comes from the string length, so "abc" gives a VarChar of 3. A Nothing string
        ' throws here.
        Dim sqlParam As New SqlParameter(name, SqlDbType.VarChar, value.Length)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub
    ''' <summary>
    ''' Maakt, vult en voegt een nieuwe instantie van een SqlParameter toe.
    ''' Deze wordt toegevoegd aan de collectie van parameters die worden meegegeven bij
    ''' het uitvoeren van SQL-commando's.
    ''' </summary>
    ''' <param name="param">param object</param>
    ''' <remarks></remarks>
    Public Sub AddSqlParameter(ByVal param As SqlParameter) Implements ISolveNorCommand.AddSqlParameter

        ' The parameter is stored as given. It must not still belong to another command's
        ' collection, or adding it during a run fails.
        Me.m_parameters.Add(param)

    End Sub

    Public Sub SetCommandTimeout(ByVal seconds As Integer) Implements ISolveNorCommand.SetCommandTimeout
        Me.m_commandTimeout = seconds

    End Sub

    Public Sub SetConnectionStringByName(ByVal name As String) Implements ISolveNorCommand.SetConnectionStringByName

        ' ConfigurationManager returns Nothing for an unknown name. In that case the current
        ' connection string is kept unchanged.
        Dim connSettings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(name)

        If connSettings IsNot Nothing Then
            Me.m_connectionString = connSettings.ConnectionString

        End If

    End Sub


    Public Function ExecuteNonQuery() As Integer Implements ISolveNorCommand.ExecuteNonQuery

        ' Cleared first so an error from an earlier run does not show up after a successful one.
        Me.m_hasError = False


        Dim connection As New SqlConnection
        Dim sqlCommand As New SqlCommand

        Try
            connection.ConnectionString = Me.m_connectionString
            ' Opening happens inside Try, so a bad connection string or an unreachable server also
            ' ends in HasError and -1 instead of an exception.
            connection.Open()

            sqlCommand.Connection = connection
            sqlCommand.CommandText = Me.m_command
            ' IIf returns Object, which is converted to CommandType when it is assigned.
            sqlCommand.CommandType = IIf(m_storedProcedure, CommandType.StoredProcedure, CommandType.Text)

            If Me.m_commandTimeout <> -1 Then
                sqlCommand.CommandTimeout = Me.m_commandTimeout

            End If

            If Me.m_parameters IsNot Nothing Then

                For Each p As SqlParameter In Me.m_parameters

                    ' A parameter can belong to only one command, so Finally takes them off this
                    ' command again.
                    sqlCommand.Parameters.Add(p)

                Next

            End If

            ' The count of affected rows. SQL Server also returns -1 for statements that report no
            ' row count, so check HasError rather than the return value to tell success from
            ' failure.
            Return sqlCommand.ExecuteNonQuery

        Catch ex As Exception

            Me.m_lastException = New Exception(ex.Message, ex)
            Me.m_hasError = True

            Return -1

        Finally
            ' Detaches the shared parameters so the next run can add them to a new SqlCommand.
            ' Closing and disposing here also runs after the early return in Catch.
            sqlCommand.Parameters.Clear()
            connection.Close()
            connection.Dispose()

        End Try

    End Function

    Public Function GetDataTable() As DataTable Implements ISolveNorCommand.GetDataTable

        Dim connection As New SqlConnection
        Dim newTable As New DataTable
        Dim cmd As New SqlCommand

        Try
            ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection
            ' itself and closes it again afterwards.
            connection.ConnectionString = Me.m_connectionString

            cmd.Connection = connection
            cmd.CommandText = Me.m_command
            cmd.CommandType = IIf(m_storedProcedure, CommandType.StoredProcedure, CommandType.Text)

            If Me.m_commandTimeout <> -1 Then
                cmd.CommandTimeout = Me.m_commandTimeout

            End If

            If Me.m_parameters IsNot Nothing Then

                For Each p As SqlParameter In Me.m_parameters
                    cmd.Parameters.Add(p)

                Next

            End If

            ' Haal het resultaat op.
            Dim da As New SqlDataAdapter(cmd)

            ' Any error here propagates, because this method has no Catch, unlike ExecuteNonQuery.
            da.Fill(newTable)

            Return newTable

        Finally
            ' Detaches the parameters even when Fill throws, so the instance can still be run
            ' again.
            cmd.Parameters.Clear()
            connection.Close()
            connection.Dispose()

        End Try

    End Function

    Public Function GetFirstDataRow() As DataRow Implements ISolveNorCommand.GetFirstDataRow

        ' GetDataTable either returns a table or throws, so dt is never Nothing at this point.
        Dim dt As DataTable = Me.GetDataTable

        If dt.Rows.Count = 0 Then
            Return Nothing

        Else
            ' The whole result set has already been fetched. Only the first row is returned, and
            ' an empty result gives Nothing.
            Return dt.Rows(0)

        End If

    End Function

End Class
