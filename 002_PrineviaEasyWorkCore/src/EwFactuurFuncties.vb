' Loads the detail lines of one invoice from OrderHistDetail and wraps each one as a
' DboOrderHistDetailRow, using the connection string carried by the supplied context.
Imports Prinevia.QuickORM
Imports System.Data

''' <summary>
''' Een verzameling van factuurfuncties
''' </summary>
Public Class EwFactuurFuncties

    '**************************************************************************************************************
    ' GetFactuurRegels
    '**************************************************************************************************************
#Region "GetFactuurRegels"

    Public Shared Function GetFactuurRegels(ByVal context As EwContext, factuurnummer As Integer) As List(Of DboOrderHistDetailRow)
        Dim ls As New List(Of DboOrderHistDetailRow)

        Dim dt As DataTable
        ' When Filiaalkeuze is set, the query also filters on the context's Filiaalnr, so the same
        ' invoice number in another branch is excluded; otherwise lines from every branch with
        ' that number are returned.
        If context.Filiaalkeuze Then
            Dim sql As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHistDetail WHERE (ohd_Filiaalnr = @p0 AND ohd_Faktuurnr = @p1)", context.Filiaalnr, factuurnummer)
            sql.ConnectionString = context.ConnectionString
            dt = sql.GetDataTable
        Else
            Dim sql As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHistDetail WHERE (ohd_Faktuurnr = @p0)", factuurnummer)
            sql.ConnectionString = context.ConnectionString
            dt = sql.GetDataTable
        End If

        ' If no rows match, the result is an empty list rather than Nothing.
        For Each dr As DataRow In dt.Rows
            Dim ohdr As New DboOrderHistDetailRow(dr)
            ls.Add(ohdr)
        Next

        Return ls
    End Function

#End Region

End Class
