Imports Prinevia.QuickORM

''' <summary>
''' Maps one PLijstlayoutGroep row with an Integer key and a text; GetLijstLayoutGroepen builds one
''' instance per row read from that table.
''' </summary>
<Serializable()> _
Public Class DboPLijstlayoutGroepRow
	Inherits ExtDataRowMapper(Of DboPLijstlayoutGroepRow)

#Region "Public Properties"
	Public Property pllg_ID As Integer
		Get
			Return GetIntegerValue("pllg_ID")
		End Get
		Set(value As Integer)
			If GetIntegerValue("pllg_ID") <> value Or OverwriteMode Then
				SetIntegerValue("pllg_ID", value)
				NotifyPropertyChanged("pllg_ID")
			End If
		End Set
	End Property

	Public Property pllg_Omschrijving As String
		Get
			Return GetStringValue("pllg_Omschrijving")
		End Get
		Set(value As String)
			' Ordinal, case-sensitive compare as in DboOrderHistDetailSubRow: "Groep" over "groep"
			' counts as a change.
			If Not String.Equals(GetStringValue("pllg_Omschrijving"), value) Or OverwriteMode Then
				SetStringValue("pllg_Omschrijving", value)
				NotifyPropertyChanged("pllg_Omschrijving")
			End If
		End Set
	End Property

#End Region

#Region "Constructors"
	Public Sub New()
	End Sub
	Public Sub New(dr As DataRow)
		MyBase.New(dr)
	End Sub
#End Region

#Region "Public Functions"
	''' <summary>
	''' Returns all layout groups sorted by pllg_Omschrijving. The list is never Nothing: it is
	''' empty when the query yields no table or no rows.
	''' </summary>
	Public Shared Function GetLijstLayoutGroepen(connectionString As String) As List(Of DboPLijstlayoutGroepRow)
		' Created before the query, so every exit returns a list and not Nothing.
		Dim result As New List(Of DboPLijstlayoutGroepRow)

		' Sorting is done by the database through ORDER BY, not in .NET; SELECT * brings every
		' column into the table, including any that has no property here.
		Dim cmd As New ExtSqlCommand("SELECT * FROM PLijstlayoutGroep ORDER BY pllg_Omschrijving", False, connectionString)
		Dim dt = cmd.GetDataTable

		If Not dt Is Nothing Then
			' Rows are wrapped in query order, so the list keeps the description sort.
			For Each dr As DataRow In dt.Rows
				result.Add(New DboPLijstlayoutGroepRow(dr))
			Next
		End If

		Return result
	End Function

#End Region
End Class
