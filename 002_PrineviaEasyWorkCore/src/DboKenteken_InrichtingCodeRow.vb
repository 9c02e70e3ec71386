' Maps rows of the Kenteken_InrichtingCode table and offers two lookups, by kenic_ID or by
' kenic_Omschrijving. Each returns at most one row, or Nothing when the input is empty or nothing
' matches. Setters write and notify when the value differs or when the inherited OverwriteMode is
' on.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

<Serializable()> Public Class DboKenteken_InrichtingCodeRow
	Inherits ExtDataRowMapper(Of DboKenteken_InrichtingCodeRow)

	Public Shared Function EmptyType() As Type
		Return GetType(DboKenteken_InrichtingCodeRow)
	End Function


	Public Shared Function GetInrichtingByCode(ByVal connectionString As String, ByVal code As String) As DboKenteken_InrichtingCodeRow
		Dim sqlCommand As ExtSqlCommand
		Dim dr As DataRow

		If Not String.IsNullOrEmpty(code) Then
			sqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_InrichtingCode WHERE (kenic_ID = @code)", False, connectionString)
			sqlCommand.AddSqlParameter("@code", code)
			dr = sqlCommand.GetFirstDataRow
			If dr Is Nothing Then
				Return Nothing
			Else
				Return New DboKenteken_InrichtingCodeRow(dr)
			End If
		Else
			Return Nothing
		End If
	End Function


	''' <summary>
	''' Same shape as GetInrichtingByCode, but matches on the description text. If several rows
	''' share that description, TOP (1) without ORDER BY leaves the choice of row to the database.
	''' </summary>
	Public Shared Function GetInrichtingByOmschrijving(ByVal connectionString As String, ByVal omschrijving As String) As DboKenteken_InrichtingCodeRow
		Dim sqlCommand As ExtSqlCommand
		Dim dr As DataRow

        If Not String.IsNullOrEmpty(omschrijving) Then
            sqlCommand = New ExtSqlCommand("SELECT TOP (1) * FROM Kenteken_InrichtingCode WHERE (kenic_Omschrijving = @omschrijving)", False, connectionString)
            sqlCommand.AddSqlParameter("@omschrijving", omschrijving)
            dr = sqlCommand.GetFirstDataRow
			If dr Is Nothing Then
				Return Nothing
			Else
				Return New DboKenteken_InrichtingCodeRow(dr)
			End If
		Else
			Return Nothing
		End If
	End Function


	Public Property kenic_ID() As Short
		Get
			Return GetShortValue("kenic_ID")
		End Get
		Set(ByVal value As Short)
			' Or is not short-circuited, so OverwriteMode is read on every assignment. When it is
			' True, the value is written and NotifyPropertyChanged is raised even if the value is
			' unchanged.
			If Not (GetShortValue("kenic_ID") = value) Or OverwriteMode Then
				SetShortValue("kenic_ID", value)
				NotifyPropertyChanged("kenic_ID")
			End If
		End Set
	End Property


	Public Property kenic_Omschrijving() As String
		Get
			Return GetStringValue("kenic_Omschrijving")
		End Get
		Set(ByVal value As String)
			' String.Equals, unlike VB's <>, treats Nothing and an empty string as different, so
			' switching between them counts as a change here.
			If Not String.Equals(GetStringValue("kenic_Omschrijving"), value) Or OverwriteMode Then
				SetStringValue("kenic_Omschrijving", value)
				NotifyPropertyChanged("kenic_Omschrijving")
			End If
		End Set
	End Property


	Public Property kenic_Toelichting() As String
		Get
			Return GetStringValue("kenic_Toelichting")
		End Get
		Set(ByVal value As String)
			If Not String.Equals(GetStringValue("kenic_Toelichting"), value) Or OverwriteMode Then
				SetStringValue("kenic_Toelichting", value)
				NotifyPropertyChanged("kenic_Toelichting")
			End If
		End Set
	End Property


	Public Sub New()
	End Sub


	Public Sub New(ByVal dr As DataRow)
		MyBase.New(dr)
	End Sub
End Class
