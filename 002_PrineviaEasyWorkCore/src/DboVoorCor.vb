''' <summary>
''' Runs GetVoorraadCorrecties for one filiaalnr and datum, passing the bare name with True, and
''' returns its result table.
''' </summary>
Public Class DboVoorCor

    Public Shared Function GetVoorraadCorrecties(ByVal connectionString As String, ByVal filiaalNr As Integer, ByVal datum As Date) As DataTable
        Dim cmd As New QuickORM.ExtSqlCommand("GetVoorraadCorrecties", True) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@filiaalnr", filiaalNr)
        cmd.AddSqlParameter("@datum", datum)

        Return cmd.GetDataTable()
    End Function

End Class
