Imports Prinevia.QuickORM

''' <summary>
''' Super class for all 'Standard' stuff regarding GoedOnt
''' </summary>
Public Class DboGoedOnt

  Shared Function GetAfwijkingen(connectionString As String, lastRun As DateTime) As DataTable
    Dim csr = New ExtSqlCommand(My.Resources.SqlStatements.GetGoedOntAfwijkingen)
    csr.ConnectionString = connectionString
    csr.AddSqlParameter("@lastRun", lastRun)
    Return csr.GetDataTable
  End Function

End Class
