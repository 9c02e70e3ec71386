Imports Prinevia.QuickORM

''' <summary>
''' Class for webservice calls to the database.
''' </summary>
''' <remarks></remarks>
Public Class DboWebService

    ''' <summary>
    ''' Controleert de inloggegevens van de klant voor de webshop.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>CheckKlantWebLogin.sql</remarks>
    Public Shared Function CheckKlantWebLogin(connectionString As String, userID As Integer, userPassword As String) As Boolean

        ' The query text lives in the SqlStatements resource, which holds the matching rule. A
        ' login counts as valid as soon as that query returns any row.
        Dim sql As New ExtSqlCommand(My.Resources.SqlStatements.CheckKlantWebLogin) With {
            .ConnectionString = connectionString}
        sql.AddSqlParameter("@debnr", userID)
        sql.AddSqlParameter("@password", userPassword)
        Dim dr As DataRow = sql.GetFirstDataRow()

        Return dr IsNot Nothing
    End Function

    ''' <summary>
    ''' Controleert in de database of er toegang is tot de webservice.
    ''' Geeft TRUE terug als de webservice vanaf de huidige client toegang heeft.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>GetWebServiceAccess.sql</remarks>
    Public Shared Function GetWebServiceAccess(
            connectionString As String,
            webServiceId As Integer,
            appId As Integer,
            clientHostIP As String,
            clientHostName As String) As Boolean

        Dim sql As New ExtSqlCommand(My.Resources.SqlStatements.GetWebServiceAccess) With {
            .ConnectionString = connectionString}
        sql.AddSqlParameter("@webServiceId", webServiceId)
        sql.AddSqlParameter("@appId", appId)
        sql.AddSqlParameter("@clientHostIP", clientHostIP)
        sql.AddSqlParameter("@clientHostName", clientHostName)
        ' Access depends only on whether the resource query returns a row, and none of its columns
        ' are read.
        Dim dr As DataRow = sql.GetFirstDataRow()
        If dr Is Nothing Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Haalt het webservice account op uit de database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>GetWebServiceAccount.sql</remarks>
    Public Shared Function GetWebServiceAccount(connectionString As String, webServiceId As Integer, appId As Integer, appSecret As String) As DataRow
        Dim sql As New ExtSqlCommand(My.Resources.SqlStatements.GetWebServiceAccount) With {
            .ConnectionString = connectionString}
        sql.AddSqlParameter("@webServiceId", webServiceId)
        sql.AddSqlParameter("@appId", appId)
        sql.AddSqlParameter("@appSecret", appSecret)
        ' Callers get the raw row. The other methods here treat Nothing from GetFirstDataRow as no
        ' match.
        Return sql.GetFirstDataRow()
    End Function

    ''' <summary>
    ''' Insert log for webservice call.
    ''' </summary>
    ''' <returns>The number of rows affected.</returns>
    ''' <remarks></remarks>
    Public Shared Function InsertWebServiceLog(connectionString As String, webServiceId As Integer, webServiceAccountId As Integer,
            resultOk As Boolean, clientHostName As String, serverHostName As String, extra As String) As Integer

        Dim sql As New ExtSqlCommand(My.Resources.SqlStatements.InsertWebServiceLog) With {
            .ConnectionString = connectionString}
        sql.AddSqlParameter("@webServiceId", webServiceId)
        sql.AddSqlParameter("@webServiceAccountId", webServiceAccountId)
        ' The timestamp comes from this machine's local clock at the moment of logging, not from
        ' the database server.
        sql.AddSqlParameter("@datumTijd", Date.Now)
        sql.AddSqlParameter("@resultOK", resultOk)
        sql.AddSqlParameter("@clientHostName", clientHostName)
        sql.AddSqlParameter("@serverHostName", serverHostName)
        sql.AddSqlParameter("@extra", extra)
        ' Returns the affected row count from ExecuteNonQuery.
        Return sql.ExecuteNonQuery()
    End Function

End Class
