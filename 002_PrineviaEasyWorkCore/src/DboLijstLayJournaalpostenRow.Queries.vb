' Loads every LijstLayJournaalposten row whose rm_journaalnr equals the given number and wraps
' each DataRow in its own mapper, in the order the table returns them. No match yields an empty
' list, not Nothing.
Imports Prinevia.QuickORM

Partial Public Class DboLijstLayJournaalpostenRow

    Public Shared Function GetRows(ByVal connectionString As String, ByVal journaalnr As Integer) As List(Of DboLijstLayJournaalpostenRow)
        Dim result As New List(Of DboLijstLayJournaalpostenRow)

        Dim cmd As New ExtSqlCommand("SELECT * FROM LijstLayJournaalposten WHERE (rm_journaalnr = @journaalnr)", False, connectionString)
        cmd.AddSqlParameter("journaalnr", journaalnr)
        Dim dt As DataTable = cmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            result.Add(New DboLijstLayJournaalpostenRow(dr))
        Next

        Return result
    End Function

End Class
