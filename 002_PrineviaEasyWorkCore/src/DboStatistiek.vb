' Runs one of two stored statements that compare figures for a debiteurNr across two EwPeriod
' ranges. Each returns the resulting table with its Periode1 and Periode2 columns renamed to the
' periods' names.
Imports System.Data
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.My.Resources

Public Class DboStatistiek

  Public Shared Function GetOmzet(ByVal connectionString As String, debiteurNr As Integer, artikelgroepen() As Integer, periode1 As EwPeriod, periode2 As EwPeriod) As DataTable
    ' Joins the group numbers with commas, so {3, 7, 12} becomes "3,7,12"; an empty array leaves
    ' an empty string.
    Dim agList As String = ""
    For Each artikelgroep In artikelgroepen
      If agList.Length > 0 Then agList &= ","
      agList &= artikelgroep.ToString()
    Next
    ' A list longer than 4000 characters makes the function return Nothing instead of a table, so
    ' callers must handle Nothing.
    If agList.Length > 4000 Then Return Nothing

    Dim cmd As New ExtSqlCommand(SqlStatements.GetOmzetKlant) With {.ConnectionString = connectionString}
    cmd.AddSqlParameter("@debiteurNr", debiteurNr)
    cmd.AddSqlParameter("@artikelgroepen", agList)
    cmd.AddSqlParameter("@periode1", periode1.Name)
    cmd.AddSqlParameter("@datumStart1", periode1.DateStart)
    cmd.AddSqlParameter("@datumEind1", periode1.DateEnd)
    cmd.AddSqlParameter("@periode2", periode2.Name)
    cmd.AddSqlParameter("@datumStart2", periode2.DateStart)
    cmd.AddSqlParameter("@datumEind2", periode2.DateEnd)
    Dim t = cmd.GetDataTable()
    ' The statement returns fixed columns Periode1 and Periode2, which are renamed here to the
    ' period names. The two names must differ, since a DataTable rejects a second column with a
    ' name it already holds.
    t.Columns("Periode1").ColumnName = periode1.Name
    t.Columns("Periode2").ColumnName = periode2.Name
    Return t
  End Function

  Public Shared Function GetOmzet(ByVal connectionString As String, debiteurNr As Integer, artikelgroep As Integer, assortimentsgroep As Integer, periode1 As EwPeriod, periode2 As EwPeriod) As DataTable
    ' This overload filters on one artikelgroep and one assortimentsgroep, so it builds no list
    ' and applies no length limit.
    Dim cmd As New ExtSqlCommand(SqlStatements.GetOmzetKlantEsStatistiek) With {.ConnectionString = connectionString}
    cmd.AddSqlParameter("@debiteurNr", debiteurNr)
    cmd.AddSqlParameter("@artikelgroep", artikelgroep)
    cmd.AddSqlParameter("@assortimentsgroep", assortimentsgroep)
    cmd.AddSqlParameter("@periode1", periode1.Name)
    cmd.AddSqlParameter("@datumStart1", periode1.DateStart)
    cmd.AddSqlParameter("@datumEind1", periode1.DateEnd)
    cmd.AddSqlParameter("@periode2", periode2.Name)
    cmd.AddSqlParameter("@datumStart2", periode2.DateStart)
    cmd.AddSqlParameter("@datumEind2", periode2.DateEnd)
    Dim t = cmd.GetDataTable()
    t.Columns("Periode1").ColumnName = periode1.Name
    t.Columns("Periode2").ColumnName = periode2.Name
    Return t
  End Function

End Class
