Imports System.Data.SqlClient
Namespace Management
''' <summary>
''' I manage database interactions on database level such as table existence, moves etc.
''' </summary>
''' <remarks></remarks>
Public Class BriroZoManager
#Region "CONNECTIONSTRING"
    Private m_connectionString As String
    ''' <summary>
    ''' I contain the connectionstring used to access a given database
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property ConnectionString() As String
        Get
            Return Me.m_connectionString
        End Get
    End Property
#End Region
#Region "CONNECTIONSTRINGBUILDER"
    Private m_connectionStringBuilder As SqlConnectionStringBuilder
#End Region

#Region "DATABASENAME"
    Private m_databaseName As String
    ''' <summary>
    ''' I determine the name of the database I manage from a given connection
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property DatabaseName() As String
        Get
            Return Me.m_databaseName
        End Get
    End Property
#End Region
#Region "SCHEMA"
    ''' <summary>
    ''' Defaults to dbo. DoesTableExist only finds tables in this schema.
    ''' </summary>
    Private m_schema As String = "dbo"
    ''' <summary>
    ''' I contain the mssql schema that members of this database belong to
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Schema() As String
        Get
            Return Me.m_schema
        End Get
        Set(ByVal value As String)
            Me.m_schema = value
        End Set
    End Property



#End Region

    ''' <summary>
    ''' I populate myself with sufficient data to manage a given database as identifiede by the given connectionstring
    ''' </summary>
    ''' <param name="connectionString"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal connectionString As String)
        Me.m_connectionString = connectionString
        Me.m_connectionStringBuilder = New SqlConnectionStringBuilder(connectionString)
        ' DatabaseName is taken from Initial Catalog once, here. It is not read again from the
        ' connection.
        m_databaseName = m_connectionStringBuilder.InitialCatalog
    End Sub
    ''' <summary>
    ''' I check for the existence of a given table in the current database
    ''' </summary>
    ''' <param name="tableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DoesTableExist(ByVal tableName As String) As Boolean
        ' Schema and name are passed as parameters, not concatenated. INFORMATION_SCHEMA.TABLES
        ' also lists views, so a view with this name counts as an existing table.
        Dim checkSql As String = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE (TABLE_SCHEMA = @schema) AND (TABLE_NAME = @tableName)"
        Dim checkCommand As New ExtSqlCommand(checkSql, False, m_connectionString)
        checkCommand.AddSqlParameter("@schema", Me.m_schema)
        checkCommand.AddSqlParameter("@tableName", tableName)
        Dim firstDbDataRow As DataRow = checkCommand.GetFirstDataRow
        ' A Nothing row means no match, and false is returned.
        Return Not (firstDbDataRow Is Nothing)
    End Function
    ''' <summary>
    ''' sql is run as given, with no parameters attached. Any values must already be in the text.
    ''' </summary>
    Public Function RunQuery(ByVal sql As String) As Integer
        Dim cmd As New ExtSqlCommand(sql, False, m_connectionString)
        Return cmd.ExecuteNonQuery
    End Function
End Class
End Namespace
