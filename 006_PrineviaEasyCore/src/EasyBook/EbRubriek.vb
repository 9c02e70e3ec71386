' Loads, searches, saves and deletes EbRubriek records through ExtSqlCommand. Reads and deletes
' use SQL text stored in resources, and saves use the "EbRubriekSave" command; each call takes its
' connection string from the EbContext. FillByDatarow turns rows into objects and is shared by
' GetById and Find.
Imports Prinevia.QuickORM

Namespace EasyBook
    Public Class EbRubriek
        Public Property Rubrieknr As Integer
        Public Property Omschrijving As String
        Public Property VerkorteOmschrijving As String

        ''' <summary>
        ''' Returns Nothing for a missing row, so GetById yields Nothing when no rubriek has that
        ''' number.
        ''' </summary>
        Private Shared Function FillByDatarow(ByVal dr As DataRow) As EbRubriek
            If dr IsNot Nothing Then
                Return New EbRubriek With {
                    .Rubrieknr = dr("Rubrieknr"),
                    .Omschrijving = dr("Omschrijving"),
                    .VerkorteOmschrijving = dr("VerkorteOmchrijving")}
            Else
                Return Nothing
            End If
        End Function

        Private Shared Function GetDatarowById(ByVal context As EbContext, ByVal rubrieknr As Integer) As DataRow
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbRubriekById, False, context.ConnectionString)
            cmd.AddSqlParameter("@rubrieknr", rubrieknr)
            Return cmd.GetFirstDataRow()
        End Function

        Private Shared Function GetDatatableByZoekString(ByVal context As EbContext, ByVal zoekString As String) As DataTable
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbRubriek, False, context.ConnectionString)
            ' The search term is wrapped in % wildcards, e.g. "huur" becomes "%huur%".
            cmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))
            Return cmd.GetDataTable()
        End Function

        Public Shared Function Save(ByVal context As EbContext, ByVal item As EbRubriek) As Integer
            ' The text parameters are typed NVarChar with lengths 50 and 10. The context's
            ' Medewerkernr is sent with each save, and the return value is whatever
            ' ExecuteNonQuery reports.
            Dim cmd As New ExtSqlCommand("EbRubriekSave", True, context.ConnectionString)
            With item
                cmd.AddSqlParameter("@rubrieknr", .Rubrieknr)
                cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, .Omschrijving)
                cmd.AddSqlParameter("@verkorteOmschrijving", SqlDbType.NVarChar, 10, .VerkorteOmschrijving)
                cmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
            End With
            Return cmd.ExecuteNonQuery()
        End Function

        Public Shared Function Delete(ByVal context As EbContext, ByVal rubrieknr As Integer) As Integer
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.DeleteEbRubriekById, False, context.ConnectionString)
            cmd.AddSqlParameter("@rubrieknr", rubrieknr)
            Return cmd.ExecuteNonQuery()
        End Function

        Public Shared Function GetById(ByVal context As EbContext, ByVal rubrieknr As Integer) As EbRubriek
            Return FillByDatarow(GetDatarowById(context, rubrieknr))
        End Function

        ''' <summary>
        ''' Fetches the whole row only to test whether it is present.
        ''' </summary>
        Public Shared Function Exists(ByVal context As EbContext, ByVal rubrieknr As Integer) As Boolean
            Return GetDatarowById(context, rubrieknr) IsNot Nothing
        End Function

        Public Shared Function Find(ByVal context As EbContext, ByVal zoekString As String) As List(Of EbRubriek)
            Dim result As New List(Of EbRubriek)
            Dim tbl As DataTable = GetDatatableByZoekString(context, zoekString)
            ' Makes one EbRubriek per result row; an empty table gives an empty list, never
            ' Nothing.
            For Each dr As DataRow In tbl.Rows
                result.Add(FillByDatarow(dr))
            Next
            Return result
        End Function

    End Class

End Namespace
