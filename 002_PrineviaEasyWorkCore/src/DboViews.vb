' Groups read-only report queries as shared functions. Each one builds an ExtSqlCommand, binds its
' parameters and returns the result as a DataTable, and nothing is kept between calls.
Imports Prinevia.QuickORM

Public Class DboViews

#Region "Artikelen / Voorraad"

    ''' <summary>
    ''' The query text comes from the SqlStatements resources, so the parameter names here must
    ''' match the placeholders in that text.
    ''' </summary>
    Public Shared Function GetArtikelenRetour(ByVal connectionString As String, filiaalnr As Integer, datum As Date) As DataTable
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetArtikelenRetour) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@datum", datum)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        Return cmd.GetDataTable()
    End Function

    Public Shared Function GetArtikelVerkochtOnderInkoopPrijs(ByVal connectionString As String, filiaalnr As Integer, datum As Date) As DataTable
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetArtikelenVerkochtOnderInkoopPrijs) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@datum", datum)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        Return cmd.GetDataTable()
    End Function

    Public Shared Function GetArtikelVerkochtOnderWinstMarge(ByVal connectionString As String, filiaalnr As Integer, datum As Date) As DataTable
        ' Passes a bare name with True as the second argument, while the literal SQL texts in
        ' these files pass False or nothing. It also sets a command timeout of 120, which no other
        ' query here does.
        Dim cmd As New ExtSqlCommand("GetArtikelenVerkochtOnderWinstmarge", True) With {.ConnectionString = connectionString}
        cmd.SetCommandTimeout(120)
        ' Date.Date zeroes the time of day, so a value taken at 14:30 is sent as midnight of that
        ' day; the other queries here pass datum unchanged.
        cmd.AddSqlParameter("@datum", datum.Date)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        Return cmd.GetDataTable()
    End Function

#End Region

#Region "Kassa"

    Public Shared Function GetContanteCredits(ByVal connectionString As String, filiaalnr As Integer, datum As Date) As DataTable
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetContanteCredits) With {.ConnectionString = connectionString}
        cmd.AddSqlParameter("@datum", datum)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        Return cmd.GetDataTable()
    End Function
#End Region

#Region "Debiteuren"
    ''' <summary>
    ''' The two debtor queries take no parameters, so their results depend only on the data at the
    ''' time of the call.
    ''' </summary>
    Public Shared Function GetOpenstaandVervallen(ByVal connectionString As String) As DataTable
        Return New ExtSqlCommand(My.Resources.SqlStatements.GetOpenstaandVervallen) With {.ConnectionString = connectionString}.GetDataTable()
    End Function

    Public Shared Function GetKlantenBovenKredietlimiet(ByVal connectionString As String) As DataTable
        Return New ExtSqlCommand(My.Resources.SqlStatements.GetKlantenBovenKredietlimiet) With {.ConnectionString = connectionString}.GetDataTable()
    End Function

#End Region

End Class
