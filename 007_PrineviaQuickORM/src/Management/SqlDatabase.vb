' Creates a database by name and looks one up in the server's sysdatabases catalog, each call
' building its own ExtSqlCommand on the given connection string.
Namespace Management
Public Class SqlDatabase
    Public Property Name As String
    Public Shared Sub Create(connectionString As String, name As String)
        ' Doubling every ] keeps the name inside the brackets, so a]b becomes [a]]b].
        Dim sql As String = "CREATE DATABASE [" & Replace(name, "]", "]]") & "]"
        Dim extSQLC As New ExtSqlCommand(sql, False, connectionString)
        extSQLC.ExecuteNonQuery()
    End Sub

    Public Shared Function Find(connectionString As String, name As String) As SqlDatabase
        Dim sql As String = "SELECT * FROM master.dbo.sysdatabases WHERE name = @p0"
        Dim extSQLC As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sql, name)
        extSQLC.ConnectionString = connectionString
        Dim dr As DataRow = extSQLC.GetFirstDataRow()
        ' A missing database yields Nothing rather than an exception.
        If IsNothing(dr) Then Return Nothing
        Dim db As New SqlDatabase
        db.Name = CStr(dr.Item("name"))
        Return db
    End Function
End Class
End Namespace
