' Reads and updates IncassoHeader rows by batch number, optionally narrowed to one branch number.
' A branch number of -1 means no branch filter, and the single-argument GetByBatchnr passes -1 to
' the two-argument form.
Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.EasyWork.Business

Partial Public Class DboIncassoHeaderRow

    Public Shared Function GetByBatchnr(ByVal dbSession As IDbSession, ByVal batchnr As Integer) As DboIncassoHeaderRow
        Return DboIncassoHeaderRow.GetByBatchnr(dbSession, -1, batchnr)
    End Function

    Public Shared Function GetByBatchnr(ByVal dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal batchnr As Integer) As DboIncassoHeaderRow
        Dim result As DboIncassoHeaderRow

        Dim strSql As DataCommand
        ' With -1 the query matches the batch number in any branch, and GetFirstDataRow returns
        ' the first of possibly several rows.
        If filiaalnr = -1 Then
            strSql = DataCommand.Create("SELECT * FROM IncassoHeader WHERE ih_IncassoBatchnr = @p0", batchnr)
        Else
            strSql = DataCommand.Create("SELECT * FROM IncassoHeader WHERE ih_Filiaalnr = @p0 AND ih_IncassoBatchnr = @p1", filiaalnr, batchnr)
        End If

        Dim dr As DataRow = dbSession.GetFirstDataRow(strSql)
        If dr Is Nothing Then
            result = Nothing
        Else
            result = New DboIncassoHeaderRow(dr)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the affected row count. With filiaalnr -1, every header with the batch number gets
    ''' the new status; e.g. batch 12 present in branches 1 and 2 returns 2.
    ''' </summary>
    Public Shared Function UpdateStatus(ByVal dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal batchnr As Integer, ByVal status As Integer) As Integer
        Dim strUpdate As String
        If filiaalnr = -1 Then
            strUpdate = "Update IncassoHeader set ih_Status = @status where ih_IncassoBatchnr = @batchnr"
        Else
            strUpdate = "Update IncassoHeader set ih_Status = @status where ih_Filiaalnr = @filiaalnr and ih_IncassoBatchnr = @batchnr"
        End If

        Dim cmd As New DataCommand
        cmd.CommandText = strUpdate
        ' The branch parameter is added only when the SQL text references it.
        If filiaalnr <> -1 Then
            cmd.AddParameter("filiaalnr", filiaalnr)
        End If
        cmd.AddParameter("batchnr", batchnr)
        cmd.AddParameter("status", status)

        Return dbSession.ExecuteNonQuery(cmd)
    End Function

End Class
