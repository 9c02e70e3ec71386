' Holds a cost centre's number and descriptions, and provides shared data-access methods for it.
' Reads go through ExtSqlCommand with SQL text from the resources. GetDatarowById feeds both
' GetById and Exists, and FillByDatarow maps a row to an object, returning Nothing when the row is
' missing. Save and Delete return the row count from ExecuteNonQuery.
Imports Prinevia.QuickORM
Namespace EasyBook
	Public Class EbKostenplaats
		Private m_kostenplaatsnr As Integer
		Private m_omschrijving As String
		Private m_verkorteOmschrijving As String

		Public Property Kostenplaatsnr As Integer
			Get
				Return m_kostenplaatsnr
			End Get
			Set
				m_kostenplaatsnr = value
			End Set
		End Property

		Public Property Omschrijving As String
			Get
				Return m_omschrijving
			End Get
			Set
				m_omschrijving = value
			End Set
		End Property

        Public Property VerkorteOmschrijving As String
            Get
                Return m_verkorteOmschrijving
            End Get
            Set
                m_verkorteOmschrijving = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out, which is how GetById reports a missing cost centre.
        ''' </summary>
        Private Shared Function FillByDatarow(dr As DataRow) As EbKostenplaats
            If dr Is Nothing Then Return Nothing
            Return New EbKostenplaats With {
                .Kostenplaatsnr = dr.Item("Kostenplaatsnr"),
                .Omschrijving = dr.Item("Omschrijving"),
                .VerkorteOmschrijving = dr.Item("VerkorteOmschrijving")
            }
        End Function

        ''' <summary>
        ''' Exists treats a Nothing result from this lookup as not found.
        ''' </summary>
        Private Shared Function GetDatarowById(context As EbContext, kostenplaatsnr As Integer) As DataRow
            Dim cmd = New ExtSqlCommand(My.Resources.SqlStatements.GetEbKostenplaatsById, False, context.ConnectionString)
            cmd.AddSqlParameter("@kostenplaatsnr", kostenplaatsnr)
            Return cmd.GetFirstDataRow
        End Function

        Private Shared Function GetDatatableByZoekString(context As EbContext, zoekString As String) As DataTable
            Dim cmd = New ExtSqlCommand(My.Resources.SqlStatements.FindEbKostenplaats, False, context.ConnectionString)
            ' Wraps the term in the SQL LIKE wildcard %, so it can match anywhere in the searched
            ' text.
            cmd.AddSqlParameter("@zoek", $"%{zoekString}%")

            Return cmd.GetDataTable
        End Function


        ''' <summary>
        ''' Sends the number, both descriptions (typed as NVarChar 50 and 12) and the context's
        ''' employee number, and returns the affected-row count.
        ''' </summary>
        Public Shared Function Save(context As EbContext, item As EbKostenplaats) As Integer
            Dim cmd = New ExtSqlCommand("EbKostenplaatsSave", True, context.ConnectionString)
            With cmd
                With item
                    cmd.AddSqlParameter("@kostenplaatsnr", .Kostenplaatsnr)
                    cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, .Omschrijving)
                    cmd.AddSqlParameter("@verkorteOmschrijving", SqlDbType.NVarChar, 12, .VerkorteOmschrijving)


				End With
				.AddSqlParameter("@medewerkernr", context.Medewerkernr)
			End With
			Return cmd.ExecuteNonQuery()
		End Function

        Public Shared Function Delete(context As EbContext, kostenplaatsnr As Integer) As Integer
            Dim cmd = New ExtSqlCommand(My.Resources.SqlStatements.DeleteEbKostenplaatsById, False, context.ConnectionString)
            cmd.AddSqlParameter("@kostenplaatsnr", kostenplaatsnr)
            Return cmd.ExecuteNonQuery()
        End Function

        Public Shared Function GetById(context As EbContext, kostenplaatsnr As Integer) As EbKostenplaats
            Return FillByDatarow(GetDatarowById(context, kostenplaatsnr))
		End Function

        ''' <summary>
        ''' Runs the same query as GetById but only tests whether a row came back.
        ''' </summary>
        Public Shared Function Exists(context As EbContext, kostenplaatsnr As Integer) As Boolean
            Return GetDatarowById(context, kostenplaatsnr) IsNot Nothing
		End Function

        ''' <summary>
        ''' Maps every returned row; no matches give an empty list.
        ''' </summary>
        Public Shared Function Find(context As EbContext, zoekString As String) As List(Of EbKostenplaats)
            Dim result As New List(Of EbKostenplaats)
            Dim dt As DataTable = GetDatatableByZoekString(context, zoekString)
            Dim dr As DataRow
            For Each dr In dt.Rows
                result.Add(FillByDatarow(dr))
            Next
			Return result
		End Function


	End Class
End Namespace
