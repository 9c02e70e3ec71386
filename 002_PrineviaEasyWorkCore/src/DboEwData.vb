' Fetches the first EWData row whose ewd_Data equals a name; the string overload wraps a
' short-lived context that Using disposes after the shared query.
Imports Prinevia.QuickORM

Public Class DboEwData

  Public Shared Function GetField(connectionString As String, fieldName As String) As DataRow
    Using db = New ExtDbContext(connectionString)
      Return GetField(db, fieldName)
    End Using
  End Function

  Shared Function GetField(db As IDbContext, fieldName As String) As DataRow
    Dim sql = "SELECT * FROM EWData WHERE (ewd_Data = @p0)"
    Return db.GetFirstDataRow(sql, fieldName)
  End Function

End Class
