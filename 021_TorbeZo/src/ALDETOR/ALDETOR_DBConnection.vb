' Wraps one SQL Server connection, built either from the server, database, user and password
' properties or from a caller-supplied connection string, and runs non-query statements on it,
' optionally inside a transaction. Callers must call OpenConnection before BeginTransaction or
' Execute, and BeginTransaction before Commit or RollBack, because those members use the stored
' connection and transaction without opening anything themselves. The stored transaction is shared
' state: Execute picks it up whenever no transaction is passed in. Dispose only closes the
' connection, through CloseConnection.
Imports System.Data.SqlClient


Namespace ALDETOR
Public Class ALDETOR_DBConnection

   Implements IDisposable

    ''' <summary>
    ''' Created on the first OpenConnection and reused by later calls; the SqlConnection property
    ''' can also replace it.
    ''' </summary>
    Private m_SqlConnection As SqlConnection
    Private m_ConnectionString As String
    ''' <summary>
    ''' Set by BeginTransaction or the Transaction property, and read by Commit, RollBack and
    ''' Execute.
    ''' </summary>
    Private m_Transaction As SqlTransaction
    Private m_Password As String
    Private m_UserName As String
    Private m_DatabaseName As String
    Private m_ServerName As String

   Public Sub Dispose() Implements IDisposable.Dispose
        CloseConnection()
    End Sub

    '***************************************************************************************
    '* discription : Open sql connection.
    '***************************************************************************************
    Public Function OpenConnection(Optional ByVal pConnectionString As String = "") As Boolean

        ' A non-empty argument takes precedence over the individual properties; with no argument
        ' the string is built from them, and BuildConnectionString throws if a required one is
        ' blank.
        If pConnectionString <> "" Then
            m_ConnectionString = pConnectionString
        Else
            If Not (BuildConnectionString()) Then Exit Function
        End If

        'Check connection state
        If (Not (m_SqlConnection) Is Nothing) Then
            ' An existing connection is closed before its ConnectionString is replaced, because
            ' SqlConnection refuses a new connection string while it is open; the same object is
            ' then reopened.
            If (m_SqlConnection.State) <> ConnectionState.Closed Then
                m_SqlConnection.Close()
            End If
        End If


        If (m_SqlConnection Is Nothing) Then
            m_SqlConnection = New SqlConnection
        End If

        m_SqlConnection.ConnectionString = ConnectionString

        Try

            With m_SqlConnection
                .Open()

                ' If Open returns without reaching the Open state, control falls out of the
                ' function, which then returns the default False.
                If .State = ConnectionState.Open Then
                    Return True
                End If
            End With

        Catch sqlEx As SqlClient.SqlException

            ' SQL errors carrying details are rethrown to the caller; only an SqlException with an
            ' empty Errors collection becomes a False result, and other exception types propagate
            ' unchanged.
            If sqlEx.Errors.Count > 0 Then
                'Any Specific Processing of SQL errors
                Throw sqlEx

            Else
                Return False

            End If

        End Try
    End Function

    '***************************************************************************************
    '* discription : Close sql connection.
    '***************************************************************************************
    Public Sub CloseConnection()
        ' Only an Open connection is closed; a missing connection or one in any other state is
        ' left as it is, so a second call does nothing.
        If ((Not (Me.m_SqlConnection) Is Nothing) _
    AndAlso (Me.m_SqlConnection.State = ConnectionState.Open)) Then
            Me.m_SqlConnection.Close()
        End If
    End Sub

    '***************************************************************************************
    '* discription : Start transaction.
    '***************************************************************************************
    Public Function BeginTransaction() As SqlTransaction
        ' Throws if OpenConnection has not yet created the connection, or from SqlClient if the
        ' connection is not open; the new transaction is also kept for Execute, Commit and
        ' RollBack.
        Me.m_Transaction = Me.m_SqlConnection.BeginTransaction
        Return Me.m_Transaction
    End Function

    '***************************************************************************************
    '* discription : Rollback transaction.
    '***************************************************************************************
    Public Sub RollBack()
        ' Needs a prior BeginTransaction or a Transaction set by the caller; otherwise
        ' m_Transaction is Nothing and the call throws.
        Me.m_Transaction.Rollback()
    End Sub

    '***************************************************************************************
    '* discription : Commit transaction.
    '***************************************************************************************
    Public Sub Commit()
        Me.m_Transaction.Commit()
    End Sub

    '***************************************************************************************
    '* discription : Sets and Gets m_Transaction.
    '***************************************************************************************
    Public Property Transaction() As SqlTransaction
        Get
            Return Me.m_Transaction
        End Get
        Set(ByVal value As SqlTransaction)
            Me.m_Transaction = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Sets and Gets m_SqlConnection.
    '***************************************************************************************
    Public Property SqlConnection() As SqlConnection
        Get
            Return Me.m_SqlConnection
        End Get
        Set(ByVal value As SqlConnection)
            ' Lets a caller supply its own SqlConnection; OpenConnection then closes it if needed
            ' and overwrites its connection string.
            Me.m_SqlConnection = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Sets and Gets m_Servername.
    '***************************************************************************************
    Public Property ServerName() As String
        Get
            Return Me.m_ServerName
        End Get
        Set(ByVal value As String)
            Me.m_ServerName = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Sets and Gets m_Password.
    '***************************************************************************************
    Public Property Password() As String
        Get
            Return Me.m_Password
        End Get
        Set(ByVal value As String)
            Me.m_Password = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Sets and Gets m_UserName.
    '***************************************************************************************
    Public Property UserName() As String
        Get
            Return Me.m_UserName
        End Get
        Set(ByVal value As String)
            Me.m_UserName = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Sets and Gets m_DatabaseName.
    '***************************************************************************************
    Public Property DatabaseName() As String
        Get
            Return Me.m_DatabaseName
        End Get
        Set(ByVal value As String)
            Me.m_DatabaseName = value
        End Set
    End Property

    '***************************************************************************************
    '* discription : Gets m_ConnectionString.
    '***************************************************************************************
    Public ReadOnly Property ConnectionString() As String
        Get
            Return Me.m_ConnectionString
        End Get
    End Property

    '***************************************************************************************
    '* discription : Builds the connectionstring.
    '***************************************************************************************
    Private Function BuildConnectionString() As Boolean

        ' The checks run in the order user, database, server, so only the first blank value is
        ' reported; Trim makes a whitespace-only or Nothing value count as blank.
        If Trim(Me.UserName) = "" Then
            Throw New Exception("The username is not filled in.")

        ElseIf Trim(Me.DatabaseName) = "" Then
            Throw New Exception("The databasename is not filled in.")

        ElseIf Trim(Me.ServerName) = "" Then
            Throw New Exception("The servername is not filled in.")
        Else

            ' Uses SQL Server authentication with a user ID and password, and a Nothing password
            ' becomes an empty one; the function either returns True or throws, never False.
            Dim builder As New SqlConnectionStringBuilder()
            builder.DataSource = Me.ServerName
            builder.UserID = Me.UserName
            builder.Password = If(Me.Password, "")
            builder.InitialCatalog = Me.DatabaseName
            m_ConnectionString = builder.ConnectionString
        End If

        Return True

    End Function

    '***************************************************************************************
    '* discription : Executes a simple sql statement.
    '***************************************************************************************
    Public Function Execute(ByVal pSql As String, _
        Optional ByVal pTransaction As SqlTransaction = Nothing) As Boolean

        Try

            ' A transaction passed in takes precedence over the stored one; both branches require
            ' an open connection.
            If Not (pTransaction Is Nothing) Then

                If ((Not (Me.SqlConnection) Is Nothing) _
                AndAlso (Me.SqlConnection.State = ConnectionState.Open)) Then

                    Dim cmd As SqlCommand
                    cmd = New SqlCommand(pSql, Me.SqlConnection, pTransaction)
                    cmd.ExecuteNonQuery()
                    Return True

                Else
                    Throw New Exception("Connection not instantiated or not valid to execute query.")

                End If

            Else

                If ((Not (Me.SqlConnection) Is Nothing) _
                AndAlso (Me.SqlConnection.State = ConnectionState.Open)) Then

                    Dim cmd As SqlCommand
                    ' Without an argument, the statement joins the stored transaction if there is
                    ' one; otherwise it runs on its own.
                    If Me.Transaction Is Nothing Then
                        cmd = New SqlCommand(pSql, Me.SqlConnection)
                    Else
                        cmd = New SqlCommand(pSql, Me.SqlConnection, Me.Transaction)
                    End If
                    ' The affected-row count is discarded; success is reported only as True, and
                    ' failures surface as exceptions.
                    cmd.ExecuteNonQuery()
                    Return True
                Else
                    Throw New Exception("Connection not instantiated or not valid to execute query.")

                End If

            End If

        Catch invOpEx As InvalidOperationException

            ' Every failure is rewrapped in a plain Exception whose InnerException holds the
            ' cause; the "not valid" exceptions thrown above land in the last Catch and are
            ' wrapped there.
            Throw New Exception("InvalidOperationException in ALDETOR_DBConnection during execute.", invOpEx)

        Catch sqlEx As SqlClient.SqlException

            Throw New Exception("SqlException in ALDETOR_DBConnection during execute.", sqlEx)

        Catch ex As Exception

            Throw New Exception("Exception in ALDETOR_DBConnection during execute.", ex)

        End Try

    End Function

End Class
End Namespace
