' Holds one SqlConnection plus an optional current transaction. OpenConnection takes either an
' explicit connection string or builds one from ServerName, UserName, Password and DatabaseName,
' so those must be set first. It reuses the same SqlConnection object and applies a 20-second lock
' timeout. BeginTransaction needs an open connection; it stores the transaction here and in the
' module-wide gPendingTransaction. Execute then runs non-query SQL inside that transaction unless
' the caller passes another one. Dispose only closes the connection.
Namespace Database
    Public Class ALDETOR_DBConnection
        Implements IDisposable


        Private m_SqlConnection As System.Data.SqlClient.SqlConnection
        Private m_ConnectionString As String
        Private m_Transaction As SqlClient.SqlTransaction
        Private m_Password As String
        Private m_UserName As String
        Private m_DatabaseName As String
        Private m_ServerName As String

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseConnection()
        End Sub

        ''' <summary>
        ''' Returns False when the connection does not reach the Open state, or when a SqlException
        ''' with an empty Errors collection is caught. A SqlException that carries errors is
        ''' rethrown. A missing server, user or database name makes BuildConnectionString throw
        ''' rather than return False.
        ''' </summary>
        Public Function OpenConnection(Optional pConnectionString As String = "") As Boolean

            OpenConnection = False
            If pConnectionString <> "" Then
                Me.m_ConnectionString = pConnectionString
            ElseIf BuildConnectionString() = False Then
                Exit Function
            End If

            ' A SqlConnection only accepts a new ConnectionString while closed, so an open or
            ' broken connection is closed before the string is assigned below.
            If Not SqlConnection Is Nothing Then
                If SqlConnection.State <> System.Data.ConnectionState.Closed Then
                    SqlConnection.Close()
                End If
            End If
            If SqlConnection Is Nothing Then SqlConnection = New SqlClient.SqlConnection

            SqlConnection.ConnectionString = Me.ConnectionString
            Try
                m_SqlConnection.Open()
                If SqlConnection.State = System.Data.ConnectionState.Open Then OpenConnection = True
            Catch ex As SqlClient.SqlException
                If ex.Errors.Count > 0 Then
                    Throw ex
                End If
                OpenConnection = False
            End Try
            If OpenConnection Then
                ' LOCK_TIMEOUT is set per session in milliseconds, so on this connection a
                ' statement that waits more than 20 seconds for a lock fails instead of blocking.
                Execute("SET LOCK_TIMEOUT 20000")
            End If
        End Function

        Public Sub CloseConnection()

            ' The connection object is kept after closing, so a later OpenConnection reuses it.
            If Not m_SqlConnection Is Nothing AndAlso m_SqlConnection.State = ConnectionState.Open Then
                m_SqlConnection.Close()
            End If
        End Sub

        Public Function BeginTransaction() As System.Data.SqlClient.SqlTransaction
            ' Needs m_SqlConnection to be open. The transaction is also published through
            ' gPendingTransaction for code that only sees the module state.
            m_Transaction = m_SqlConnection.BeginTransaction
            gPendingTransaction = m_Transaction
            Return m_Transaction
        End Function
        Sub RollBack()
            ' Neither RollBack nor Commit clears m_Transaction, and Execute attaches m_Transaction
            ' whenever it is not Nothing. To run statements without a transaction afterwards, set
            ' Transaction to Nothing.
            m_Transaction.Rollback()
        End Sub

        Sub Commit()
            m_Transaction.Commit()
        End Sub


        Public Property Transaction() As System.Data.SqlClient.SqlTransaction
            Get
                Return m_Transaction
            End Get
            Set(ByVal Value As System.Data.SqlClient.SqlTransaction)
                m_Transaction = Value
            End Set
        End Property


        Public Property SqlConnection() As System.Data.SqlClient.SqlConnection
            Get
                Return m_SqlConnection
            End Get
            Set(ByVal Value As System.Data.SqlClient.SqlConnection)

                m_SqlConnection = Value
            End Set
        End Property

        Public Property ServerName() As String
            Get
                Return m_ServerName
            End Get

            Set(ByVal Value As String)
                m_ServerName = Value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal Value As String)
                m_Password = Value
            End Set

        End Property

        Public Property UserName() As String
            Get
                Return m_UserName
            End Get

            Set(ByVal Value As String)
                m_UserName = Value
            End Set
        End Property


        Public Property DatabaseName() As String
            Get
                Return m_DatabaseName
            End Get

            Set(ByVal Value As String)
                m_DatabaseName = Value
            End Set
        End Property

        Public ReadOnly Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
        End Property

        Private Function BuildConnectionString() As Boolean

            ' Blank or whitespace-only values for user, database or server throw; an empty
            ' Password is accepted and passed through as it is.
            If Trim(UserName) = "" Then
                Throw New Exception("The username is not filled in.")
            End If
            If Trim(DatabaseName) = "" Then
                Throw New Exception("The databasename is not filled in.")
            End If
            If Trim(ServerName) = "" Then
                Throw New Exception("The servername is not filled in.")
            End If


            ' Max Pool Size 1024 raises the ADO.NET pool limit from its default of 100.
            ' Application Name marks connections from this machine with the "Prinevia_" prefix.
            m_ConnectionString = "Data Source=" & ServerName & ";User ID=" & UserName & ";Password=" & Password & ";Initial Catalog=" & DatabaseName & ";Max Pool Size=1024; Application Name=" & GetInstanceName()
            Return True

        End Function

        Private Function GetInstanceName() As String
            ' The application name is "Prinevia_" followed by the upper-cased machine name after
            ' OnlyKeepAlphanumeric.
            Return "Prinevia_" & Prinevia.Common.Extensions.StringFunctions.OnlyKeepAlphanumeric(Environment.MachineName.ToUpper())
        End Function

        ''' <summary>
        ''' Records pSql in gPendingSql before running it. The transaction used is pTransaction if
        ''' given, else this object's Transaction, else none. The function returns True on success
        ''' and throws otherwise, so it never returns False.
        ''' </summary>
        Function Execute(ByVal pSql As String, Optional ByVal pTransaction As SqlClient.SqlTransaction = Nothing) As Boolean

            gPendingSql = pSql
            Try
                ''Elke uitvoer kent zowel het SqlConnection als SqlTransaction argument
                If Not pTransaction Is Nothing Then
                    If Not Me.SqlConnection Is Nothing AndAlso Me.SqlConnection.State = ConnectionState.Open Then
                        Dim cmd As New SqlClient.SqlCommand(pSql, Me.SqlConnection, pTransaction)
                        cmd.ExecuteNonQuery()
                        Execute = True
                    Else
                        ' This plain Exception is raised inside the Try, so the last Catch wraps
                        ' it a second time.
                        Throw New Exception("Connection not instantiated or not valid to execute query.")
                    End If
                Else
                    If Not Me.SqlConnection Is Nothing AndAlso Me.SqlConnection.State = ConnectionState.Open Then
                        Dim cmd As SqlClient.SqlCommand

                        If Not Me.Transaction Is Nothing Then
                            cmd = New SqlClient.SqlCommand(pSql, Me.SqlConnection, Me.Transaction)
                        Else
                            cmd = New SqlClient.SqlCommand(pSql, Me.SqlConnection)
                        End If

                        cmd.ExecuteNonQuery()
                        Execute = True
                    Else
                        Throw New Exception("Connection not instantiated or not valid to execute query.")
                    End If
                End If
            Catch ex As InvalidOperationException
                Throw New Exception("InvalidOperationException in ALDETOR_DBConnection during execute.", ex)
            Catch ex As SqlClient.SqlException
                ' A SqlException that leaves the connection closed is treated as a dropped
                ' connection. The connection is reopened and the same statement runs again with
                ' the same transaction argument. This reopen calls Open directly and skips the
                ' LOCK_TIMEOUT step that OpenConnection performs. If the connection is still open,
                ' the error is wrapped and rethrown.
                If Me.SqlConnection.State = ConnectionState.Closed Then
                    Me.SqlConnection.Open()
                    Return Execute(pSql, pTransaction)
                End If
                Throw New Exception("SqlException in ALDETOR_DBConnection during execute.", ex)
            Catch ex As Exception
                Throw New Exception("Exception in ALDETOR_DBConnection during execute.", ex)
            End Try

        End Function

    End Class
End Namespace
