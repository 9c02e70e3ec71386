' Wraps one SqlConnection plus an optional transaction, opened from a given connection string or
' from one built out of ServerName, UserName, Password and DatabaseName. OpenConnection must run
' before Execute or BeginTransaction, and after opening it applies the shared LockTimeout to the
' session. Once BeginTransaction has run, Execute and the AtlDbFunctions builders attach the
' stored transaction automatically. Shared properties hold process-wide state: the builders'
' command timeout, the last SQL handed over, the latest transaction and a fallback connection.
Imports System.Data.SqlClient

Namespace Legacy.Database

    Public Class AtlDbConnection
        Implements IDisposable

        Public Shared Property CommandTimeout As Integer = 500   ' standaard timeout = 500 seconden, ipv 30

        Public Shared Property LockTimeout As Integer = 20000   ' standaard lock timeout = 20000 milliseconden

        ''' <summary>
        ''' Set by BeginTransaction on any instance, so it holds the most recently started
        ''' transaction across all instances.
        ''' </summary>
        Public Shared Property PendingTransaction As SqlTransaction
        ''' <summary>
        ''' Overwritten with each statement before Execute or an AtlDbFunctions builder runs it, so
        ''' after a failure it holds the statement that failed.
        ''' </summary>
        Public Shared Property PendingSql As String
        ''' <summary>
        ''' Used by the AtlDbFunctions builders when no AtlDbConnection is passed. Nothing in this
        ''' class assigns it.
        ''' </summary>
        Public Shared Property SharedSqlConnection As SqlConnection

        Private m_SqlConnection As SqlConnection
        Private m_ConnectionString As String
        Private m_Transaction As SqlTransaction
        Private m_Password As String
        Private m_UserName As String
        Private m_DatabaseName As String
        Private m_ServerName As String

        ''' <summary>
        ''' Closes the connection but keeps the SqlConnection object, so the same instance can be
        ''' opened again.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            CloseConnection()
        End Sub

        Public Function OpenConnection(Optional pConnectionString As String = "") As Boolean
            ' A non-empty argument replaces the stored connection string. An empty one rebuilds it
            ' from the properties, which throws when a required value is blank.
            If (pConnectionString <> "") Then
                Me.m_ConnectionString = pConnectionString
            Else
                If Not Me.BuildConnectionString() Then Return Nothing
            End If
            ' An existing connection object is closed and reused rather than replaced.
            If (Not (m_SqlConnection) Is Nothing) Then
                If (m_SqlConnection.State <> ConnectionState.Closed) Then
                    m_SqlConnection.Close()
                End If
            End If
            If (m_SqlConnection Is Nothing) Then
                m_SqlConnection = New SqlClient.SqlConnection
            End If
            m_SqlConnection.ConnectionString = ConnectionString
            Try
                m_SqlConnection.Open()
                If (m_SqlConnection.State = ConnectionState.Open) Then
                    OpenConnection = True
                End If
            Catch excErr As SqlException
                ' A SqlException carrying errors is rethrown. One without errors returns Nothing,
                ' which reads as False for a Boolean.
                If (excErr.Errors.Count > 0) Then
                    Throw excErr
                Else
                    Return Nothing
                End If
            End Try
            ' SET LOCK_TIMEOUT applies to the session, so it is reapplied on every open. With the
            ' default 20000, a blocked statement fails after 20 seconds instead of waiting
            ' indefinitely.
            If (OpenConnection = True) Then
                Execute("SET LOCK_TIMEOUT " & LockTimeout.ToString())
            End If

            Return True
        End Function

        Public Sub CloseConnection()
            If (Not (m_SqlConnection) Is Nothing) Then
                If (m_SqlConnection.State = ConnectionState.Open) Then
                    m_SqlConnection.Close()
                End If
            End If
        End Sub

        Public Function BeginTransaction() As SqlTransaction
            ' Requires an open connection. The transaction is stored so Execute and the builders
            ' pick it up without being passed it.
            m_Transaction = m_SqlConnection.BeginTransaction()
            PendingTransaction = m_Transaction
            BeginTransaction = m_Transaction
        End Function

        Public Sub RollBack()
            ' RollBack and Commit act on the stored transaction and leave it stored, so Execute
            ' keeps attaching it until Transaction is set to Nothing.
            m_Transaction.Rollback()
        End Sub

        Public Sub Commit()
            m_Transaction.Commit()
        End Sub

        Public Property Transaction() As SqlTransaction
            Get
                Return m_Transaction
            End Get
            Set(ByVal pTransaction As SqlTransaction)
                m_Transaction = pTransaction
            End Set
        End Property

        Public Property SqlConnection() As SqlConnection
            Get
                Return m_SqlConnection
            End Get
            Set(ByVal pSqlConnection As SqlConnection)
                m_SqlConnection = pSqlConnection
            End Set
        End Property

        Public Property ServerName() As String
            Get
                Return m_ServerName
            End Get
            Set(ByVal pServerName As String)
                m_ServerName = pServerName
            End Set
        End Property

        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal pPassword As String)
                m_Password = pPassword
            End Set
        End Property

        Public Property UserName() As String
            Get
                Return m_UserName
            End Get
            Set(ByVal pUserName As String)
                m_UserName = pUserName
            End Set
        End Property

        Public Property DatabaseName() As String
            Get
                Return m_DatabaseName
            End Get
            Set(ByVal pDatabaseName As String)
                m_DatabaseName = pDatabaseName
            End Set
        End Property

        Public ReadOnly Property ConnectionString() As String
            Get
                Return Me.m_ConnectionString
            End Get
        End Property

        Private Function BuildConnectionString() As Boolean
            ' Trim turns Nothing into an empty string, so unset and blank values both throw.
            ' Password is not checked and may be empty.
            If (Trim(UserName) = "") Then
                Throw New Exception("The username is not filled in.")
            End If
            If (Trim(DatabaseName) = "") Then
                Throw New Exception("The databasename is not filled in.")
            End If
            If (Trim(ServerName) = "") Then
                Throw New Exception("The servername is not filled in.")
            End If
            m_ConnectionString = "Data Source=" + ServerName + ";User ID=" + UserName + ";Password=" + Password + ";Initial Catalog=" + DatabaseName + ";Max Pool Size=1024; Application Name=EasyWork"
            Return True
        End Function

        Public Function Execute(ByVal pSql As String, Optional ByVal pTransaction As SqlTransaction = Nothing) As Boolean
            PendingSql = pSql
            Try
                ' An explicit pTransaction takes precedence over the stored Transaction. Without
                ' either, the command runs outside any transaction.
                If (pTransaction IsNot Nothing) Then
                    If Not (m_SqlConnection Is Nothing) Then
                        If (m_SqlConnection.State = ConnectionState.Open) Then
                            Dim kmdLocal As New SqlClient.SqlCommand(pSql, SqlConnection, pTransaction)
                            kmdLocal.ExecuteNonQuery()
                            Return True
                        End If
                    End If
                    Throw New Exception("Connection not instantiated or not valid to execute query.")
                Else
                    Dim kmdLocal As SqlClient.SqlCommand
                    If Not (m_SqlConnection Is Nothing) Then
                        If (m_SqlConnection.State = ConnectionState.Open) Then
                            If Me.Transaction IsNot Nothing Then
                                kmdLocal = New SqlClient.SqlCommand(pSql, SqlConnection, Me.Transaction)
                            Else
                                kmdLocal = New SqlClient.SqlCommand(pSql, SqlConnection)
                            End If
                            ' Commands here use the SqlCommand default timeout, not the shared
                            ' CommandTimeout.
                            kmdLocal.ExecuteNonQuery()
                            Return True
                        End If
                    End If
                    Throw New Exception("Connection not instantiated or not valid to execute query.")
                End If
            Catch excErr As InvalidOperationException
                Throw New Exception("InvalidOperationException in ALDETOR_DBConnection during execute.", excErr)
            Catch excErr As SqlException
                Throw New Exception("SqlException in ALDETOR_DBConnection during execute.", excErr)
            Catch excErr As Exception
                Throw New Exception("Exception in ALDETOR_DBConnection during execute.", excErr)
            End Try
        End Function

    End Class

End Namespace
