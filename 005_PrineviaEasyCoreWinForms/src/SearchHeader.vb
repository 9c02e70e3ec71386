' Holds the settings for one search: table or SQL text, extra WHERE, ORDER BY and GROUP BY
' clauses, the search string, a connection string or DataTable, flags for one or no matching
' records, and the title and not-found texts. The constructor sets the text fields to empty
' strings and the texts to Dutch defaults.
Imports System.Data

Public Class SearchHeader
    Public Property TableName As String
    Public Property Sql As String
    Public Property UnloadByOneRecordFound As Boolean
    Public Property UnloadByNoRecordFound As Boolean
    Public Property ExtraWhere As String
    Public Property OrderBy As String
    Public Property GroupBy As String
    Public Property SearchString As String
    Public Property CloseIfNotFound As Boolean
    Public Property ConnectionString As String
    Public Property DataTable As DataTable
    Public Property NotFoundText As String
    ''' <summary>
    ''' Assigning an empty value stores the default "Zoeken" instead, so clearing the title restores
    ''' the default.
    ''' </summary>
    Public Property Title As String
        Set(value As String)
            If value = "" Then
                m_Title = "Zoeken"
            Else
                m_Title = value
            End If
        End Set
        Get
            Return m_Title
        End Get
    End Property
    Private m_Title As String

    Public Sub New()
        SearchString = ""
        TableName = ""
        Sql = ""
        ExtraWhere = ""
        OrderBy = ""
        GroupBy = ""
        UnloadByOneRecordFound = False
        UnloadByNoRecordFound = False
        CloseIfNotFound = False
        ' Unlike the other text settings, ConnectionString starts as Nothing rather than an empty
        ' string.
        ConnectionString = Nothing
        Title = "Zoeken"
        NotFoundText = "Er werd niets gevonden!"
    End Sub

End Class
