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
Public Class SolveNorClient
    Implements IDisposable


    ''' <summary>
    ''' The connection is opened by OpenSqlConnection and must be open before BeginTransaction.
    ''' GetDataTable and RunQuery also use it.
    ''' </summary>
    Private m_connection As SqlConnection = Nothing
    Private m_transaction As SqlTransaction = Nothing

    Private m_connectionString As String = Nothing
    ''' <summary>
    ''' Parameters accumulate for the lifetime of the instance. Nothing in this class removes them
    ''' after a command has run.
    ''' </summary>
    Private m_parameters As Collection(Of SqlParameter) = New Collection(Of SqlParameter)
    Private m_commandType As CommandType = CommandType.Text

    Public Property CommandType() As CommandType
        Get
            Return Me.m_commandType
        End Get
        Set(ByVal value As CommandType)
            Me.m_commandType = value
        End Set

    End Property

    Public Property ConnectionString() As String
        Get
            Return Me.m_connectionString
        End Get
        Set(ByVal value As String)
            Me.m_connectionString = value
        End Set

    End Property

    Public ReadOnly Property Parameters() As Collection(Of SqlParameter)
        Get
            Return Me.m_parameters
        End Get

    End Property

    Public Property Transaction() As SqlTransaction
        Get
            Return Me.m_transaction
        End Get
        Set(ByVal value As SqlTransaction)
            Me.m_transaction = value
        End Set

    End Property

    ''' <summary>
    ''' Maakt een nieuwe instantie van de class.
    ''' </summary>
    Public Sub New()
        '' hier vrolijk niks doen...
    End Sub

    ''' <summary>
    ''' Maakt een nieuwe instantie van de class.
    ''' </summary>
    ''' <param name="connectionString">Connectiestring met de aanleverings server.</param>
    Public Sub New(ByVal connectionString As String)

        Me.m_connectionString = connectionString

    End Sub

    Public Sub AddSqlParameter(ByVal name As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal value As Object)

        Dim sqlParam As New SqlParameter(name, dbType, size)

        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)

    End Sub

    ''' <summary>
    ''' Maakt, vult en voegt een nieuwe instantie van een SqlParameter toe.
    ''' Deze wordt toegevoegd aan de collectie van parameters die worden meegegeven bij
    ''' het uitvoeren van SQL-commando's.
    ''' </summary>
    ''' <param name="name">Naam van de parameter (inclusief @).</param>
    ''' <param name="value">Waarde van de parameter (mag <c>Nothing</c> zijn).</param>
    ''' <remarks></remarks>
    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Date)
        ' Date is a value type, so Nothing arrives here as Date.MinValue. That value lies outside
        ' the SQL Server datetime range.
        Dim sqlParam As New SqlParameter(name, SqlDbType.DateTime, 8)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)
    End Sub

    ''' <summary>
    ''' Maakt, vult en voegt een nieuwe instantie van een SqlParameter toe.
    ''' Deze wordt toegevoegd aan de collectie van parameters die worden meegegeven bij
    ''' het uitvoeren van SQL-commando's.
    ''' </summary>
    ''' <param name="name">Naam van de parameter (inclusief @).</param>
    ''' <param name="value">Waarde van de parameter (mag <c>Nothing</c> zijn).</param>
    ''' <remarks></remarks>
    Public Sub AddSqlParameter(ByVal name As String, ByVal value As Integer)
        ' Integer is a value type, so Nothing arrives here as 0.
        Dim sqlParam As New SqlParameter(name, SqlDbType.Int, 4)
        sqlParam.Value = value
        Me.m_parameters.Add(sqlParam)
    End Sub

    ''' <summary>
    ''' Maakt, vult en voegt een nieuwe instantie van een SqlParameter toe.
    ''' Deze wordt toegevoegd aan de collectie van parameters die worden meegegeven bij
    ''' het uitvoeren van SQL-commando's.
    ''' </summary>
    ''' <param name="name">Naam van de parameter (inclusief @).</param>
    ''' <param name="value">Waarde van de parameter (mag <c>Nothing</c> zijn).</param>
    ''' <remarks></remarks>
    Public Sub AddSqlParameter(ByVal name As String, ByVal value As String)
        ' The parameter size is taken from the string's length. Nothing is sent as a database null.
        Dim sqlParam As New SqlParameter(name, SqlDbType.VarChar, If(value Is Nothing, 0, value.Length))
        sqlParam.Value = If(value Is Nothing, DBNull.Value, CObj(value))
        Me.m_parameters.Add(sqlParam)

    End Sub

    Public Sub BeginTransaction()
        ' This needs an open connection. The new transaction is then attached to every later
        ' GetDataTable and RunQuery call.
        Me.m_transaction = Me.m_connection.BeginTransaction

    End Sub

    ''' <summary>
    ''' Sluit de SQL-connection die actief is in de instantie (mits geopend).
    ''' </summary>
    ''' <remarks>Na afloop van deze procedure zal de connection gesloten zijn.</remarks>
    Public Sub CloseSqlConnection()

        If Me.m_connection IsNot Nothing Then
            Me.m_connection.Close()
        End If

    End Sub

    Public Sub CommitTransaction()
        Me.m_transaction.Commit()
        ' Clearing the field makes later commands run outside any transaction.
        Me.m_transaction = Nothing
    End Sub

    ''' <summary>
    ''' Dispose De SQL Client
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose

        ' Closing a connection that still has an uncommitted transaction rolls that transaction
        ' back.
        CloseSqlConnection()

    End Sub

    ''' <summary>
    ''' Opent de verbinding met de SQL-server.
    ''' </summary>
    ''' <remarks>Deze methode geeft bij fouten (oorspronkelijke) exceptions terug.</remarks>
    Public Sub OpenSqlConnection()

        Try
            ' Each call replaces m_connection with a new connection. Close the previous one first
            ' with CloseSqlConnection.
            Me.m_connection = New SqlConnection
            Me.m_connection.ConnectionString = Me.m_connectionString
            Me.m_connection.Open()

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException.
            Throw New ApplicationException(String.Format("SolveNorClient.OpenSqlConnection() : {0}", ex.Message), ex)

        End Try

    End Sub

    Public Sub RollbackTransaction()

        Me.m_transaction.Rollback()

    End Sub

    Public Sub SetConnectionStringByName(ByVal name As String)

        ' An unknown name leaves the current connection string as it is and raises no error.
        Dim connSettings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(name)

        If connSettings IsNot Nothing Then
            Me.m_connectionString = connSettings.ConnectionString

        End If

    End Sub

    ''' <summary>
    ''' Voert een sql-select uit en retourneert een DataTable met de resulteerde data.
    ''' </summary>
    ''' <param name="sqlText">SQL SELECT-commando dat moet worden uitgevoerd.</param>
    ''' <remarks>
    ''' Bij fouten wordt een exception opgegooid.
    ''' </remarks>
    Public Function GetDataTable(ByVal sqlText As String) As DataTable

        Dim dt As New DataTable
        Dim cmd As New SqlCommand

        Try
            ' If the connection is closed, Fill opens it for this call and closes it again. An
            ' open connection is left open.
            cmd.Connection = Me.m_connection
            cmd.CommandText = sqlText
            cmd.CommandType = Me.m_commandType

            If Me.m_transaction IsNot Nothing Then
                cmd.Transaction = Me.m_transaction
            End If

            ' Voeg evt. parameters toe.
            If Me.m_parameters IsNot Nothing Then

                For Each param As SqlParameter In Me.m_parameters
                    ' ADO.NET rejects a parameter that already belongs to another command, so
                    ' Finally takes them off this command again.
                    cmd.Parameters.Add(param)

                Next

            End If

            ' Haal het resultaat op.
            Dim da As New SqlDataAdapter(cmd)

            da.Fill(dt)

        Catch ex As Exception
            Throw New ApplicationException(ex.Message, ex)

        Finally
            cmd.Parameters.Clear()
            cmd.Dispose()

        End Try

        ' An empty result still returns a table, never Nothing.
        Return dt

    End Function

    ''' <summary>
    ''' Voer een te openen sql-state uit dat geen output produceert.
    ''' </summary>
    ''' <param name="sqlText">Sql-statement dat moet worden uitgevoerd.</param>
    ''' <returns>Aantal rijen dat zijn verwerkt door de uitgevoerde sql.</returns>
    ''' <remarks>Specifiek bedoeld voor het invoeren/updaten van gegevens</remarks>
    Public Function RunQuery(ByVal sqlText As String) As Integer

        Dim cmd As New SqlCommand

        Try
            cmd.Connection = Me.m_connection
            cmd.CommandText = sqlText
            cmd.CommandType = Me.m_commandType

            If Me.m_transaction IsNot Nothing Then
                cmd.Transaction = Me.m_transaction
            End If

            ' Voeg evt. parameters toe.
            If Me.m_parameters IsNot Nothing Then

                For Each param As SqlParameter In Me.m_parameters
                    cmd.Parameters.Add(param)

                Next

            End If

            ' Returns the number of affected rows. Statements that change no rows, such as DDL,
            ' give -1.
            Return cmd.ExecuteNonQuery

        Catch ex As Exception
            Throw New ApplicationException(ex.Message, ex)

        Finally
            ' Disposing the command does not close the connection. The connection stays under the
            ' instance's control.
            cmd.Parameters.Clear()
            cmd.Dispose()

        End Try

    End Function

End Class
