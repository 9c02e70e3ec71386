' Maps rows of the Kenteken_Voertuigsoort table and offers two single-row lookups, by kenvs_ID or
' by kenvs_Omschrijving. Each lookup returns Nothing for empty input or for no match. Setters
' write and notify when the value differs or when OverwriteMode is on.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

<Serializable()> Public Class DboKenteken_VoertuigsoortRow
	Inherits ExtDataRowMapper(Of DboKenteken_VoertuigsoortRow)

	Public Shared Function EmptyType() As Type
		Return GetType(DboKenteken_VoertuigsoortRow)
	End Function


	Public Shared Function GetInrichtingByCode(ByVal connectionString As String, ByVal code As String) As DboKenteken_VoertuigsoortRow
		Dim sqlCommand As ExtSqlCommand
		Dim dr As DataRow

		If Not String.IsNullOrEmpty(code) Then
			sqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_Voertuigsoort WHERE (kenvs_ID = @code)", False, connectionString)
			sqlCommand.AddSqlParameter("@code", code)
			dr = sqlCommand.GetFirstDataRow
			If dr Is Nothing Then
				Return Nothing
			Else
				Return New DboKenteken_VoertuigsoortRow(dr)
			End If
		Else
			Return Nothing
		End If
	End Function


	''' <summary>
	''' Matches kenvs_Omschrijving as passed, with no trimming. If descriptions are duplicated, the
	''' database chooses which row is returned.
	''' </summary>
	Public Shared Function GetInrichtingByOmschrijving(ByVal connectionString As String, ByVal omschrijving As String) As DboKenteken_VoertuigsoortRow
		Dim sqlCommand As ExtSqlCommand
		Dim dr As DataRow

		If Not String.IsNullOrEmpty(omschrijving) Then
            sqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_Voertuigsoort WHERE (kenvs_Omschrijving = @omschrijving)", False, connectionString)
            sqlCommand.AddSqlParameter("@omschrijving", omschrijving)
			dr = sqlCommand.GetFirstDataRow
			If dr Is Nothing Then
				Return Nothing
			Else
				Return New DboKenteken_VoertuigsoortRow(dr)
			End If
		Else
			Return Nothing
		End If
	End Function


	''' <summary>
	''' kenvs_ID is a String key, unlike the Short kenic_ID, so its setter uses String.Equals, where
	''' Nothing and an empty string differ. An OverwriteMode of True forces the write and the
	''' notification regardless of the comparison.
	''' </summary>
	Public Property kenvs_ID() As String
		Get
			Return GetStringValue("kenvs_ID")
		End Get
		Set(ByVal value As String)
			If Not String.Equals(GetStringValue("kenvs_ID"), value) Or OverwriteMode Then
				SetStringValue("kenvs_ID", value)
				NotifyPropertyChanged("kenvs_ID")
			End If
		End Set
	End Property


	Public Property kenvs_Omschrijving() As String
		Get
			Return GetStringValue("kenvs_Omschrijving")
		End Get
		Set(ByVal value As String)
			If Not String.Equals(GetStringValue("kenvs_Omschrijving"), value) Or OverwriteMode Then
				SetStringValue("kenvs_Omschrijving", value)
				NotifyPropertyChanged("kenvs_Omschrijving")
			End If
		End Set
	End Property


	Public Sub New()
	End Sub


	''' <summary>
	''' Wraps a fetched DataRow for both lookups; the properties read and write through the base
	''' mapper by column name.
	''' </summary>
	Public Sub New(ByVal dr As DataRow)
		MyBase.New(dr)
	End Sub
End Class
