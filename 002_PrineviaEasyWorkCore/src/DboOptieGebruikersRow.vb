' Maps rows of the OptieGebruikers table onto typed properties that raise change notifications,
' and offers shared query methods that load such rows. Each query builds a SQL statement,
' optionally narrowed to one starting branch, and fetches a DataTable through ExtSqlCommand with a
' connection string or through an IDbSession. Every returned DataRow is wrapped in a new instance
' by the DataRow constructor. Properties read and write the linked row through the base class's
' typed accessors. A category bitmask is exposed both as an integer and as a comma-separated
' string, and two check methods test it against requested categories.
Imports Prinevia.QuickORM
Imports Prinevia.Common.Diagnostics
Imports Prinevia.EasyWork.Core.Enums
Imports System.ComponentModel
Imports Prinevia.Common.Data

''' <summary>
''' Instances wrap one DataRow each; the shared methods below are the usual way to obtain them, and
''' the parameterless constructor creates one without a row.
''' </summary>
<Serializable()> _
Public Class DboOptieGebruikersRow
	Inherits ExtDataRowMapper(Of DboOptieGebruikersRow)

#Region "STATIC FACTORY METHODS -------------------------"

	''' <summary>
	''' Returns every user whose gebr_Verkoper column equals 1, with all columns loaded. A filiaalnr
	''' of -1, the default, means no branch filter; any other value adds a match on
	''' gebr_OpstartFiliaal. The result is a BindingList, so a bound list control sees rows as they
	''' are added.
	''' </summary>
	Public Shared Function GetVerkopers(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As BindingList(Of DboOptieGebruikersRow)
		Dim result As New BindingList(Of DboOptieGebruikersRow)

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetVerkopers")
		Dim sqlCmd As ExtSqlCommand

		' The -1 sentinel chooses between two fixed statements rather than building SQL text from
		' the argument, so filiaalnr only ever reaches the query as a parameter.
		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Verkoper = @verkoper", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Verkoper = @verkoper AND gebr_OpstartFiliaal = @filiaalnr", False, connectionString)
			' The branch parameter is added only in the filtered branch, because only that
			' statement text contains @filiaalnr.
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		' The flag value 1 is bound as a parameter in both branches, since both statements
		' reference @verkoper.
		sqlCmd.AddSqlParameter("verkoper", 1)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		' A Nothing table yields an empty list rather than Nothing, so callers can always iterate
		' the result.
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetVerkopers resultaat")
		Return result
	End Function

	''' <summary>
	''' Same selection as GetVerkopers, but only gebr_UserID and gebr_Naam are fetched. The rows
	''' carry just those two columns, so only gebr_UserId and gebr_Naam are filled from the
	''' database; this suits lists that only show names.
	''' </summary>
	Public Shared Function GetVerkopersVerkort(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As BindingList(Of DboOptieGebruikersRow)
		Dim result As New BindingList(Of DboOptieGebruikersRow)

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetVerkopersVerkort")
		Dim sqlCmd As ExtSqlCommand

		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Verkoper = @verkoper", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Verkoper = @verkoper AND gebr_OpstartFiliaal = @filiaalnr", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		sqlCmd.AddSqlParameter("verkoper", 1)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetVerkopersVerkort resultaat")
		Return result
	End Function


	''' <summary>
	''' Returns every user whose gebr_Monteur column equals 1, with all columns. The filiaalnr
	''' handling matches the other queries: -1 means all branches, any other value filters on
	''' gebr_OpstartFiliaal.
	''' </summary>
	Public Shared Function GetMonteurs(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As BindingList(Of DboOptieGebruikersRow)
		Dim result As New BindingList(Of DboOptieGebruikersRow)

		Dim sqlCmd As ExtSqlCommand

		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Monteur = @monteur", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Monteur = @monteur AND gebr_OpstartFiliaal = @filiaalnr", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		sqlCmd.AddSqlParameter("monteur", 1)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Works on an open IDbSession supplied by the caller instead of a connection string, so the
	''' caller controls the session's lifetime. Only gebr_UserID and gebr_Naam are selected. The
	''' command is built with DataCommand.Create, and its parameters are added before the session
	''' executes it.
	''' </summary>
	Public Shared Function GetMonteursVerkort(ByVal dbSession As IDbSession, Optional ByVal filiaalnr As Integer = -1) As BindingList(Of DboOptieGebruikersRow)
		Dim result As New BindingList(Of DboOptieGebruikersRow)

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetMonteursVerkort")
		Dim dataCmd As DataCommand

		If filiaalnr = -1 Then
			dataCmd = DataCommand.Create("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Monteur = @monteur")
		Else
			dataCmd = DataCommand.Create("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Monteur = @monteur AND gebr_OpstartFiliaal = @filiaalnr")
			dataCmd.AddParameter("filiaalnr", filiaalnr)
		End If
		dataCmd.AddParameter("monteur", 1)
		Dim dtr As DataTable
		' The query runs on the caller's session; this method neither opens nor closes it.
		dtr = dbSession.GetDataTable(dataCmd)
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetMonteursVerkort resultaat")
		Return result
	End Function

	''' <summary>
	''' Returns users whose gebr_Administratie column equals 1, limited to gebr_UserID and
	''' gebr_Naam, with the usual -1 meaning no branch filter.
	''' </summary>
	Public Shared Function GetAdministrativeMedewerkersVerkort(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As BindingList(Of DboOptieGebruikersRow)
		Dim result As New BindingList(Of DboOptieGebruikersRow)

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetAdministrativeMedewerkersVerkort")
		Dim sqlCmd As ExtSqlCommand

		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Administratie = @administratie", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam FROM OptieGebruikers WHERE gebr_Administratie = @administratie AND gebr_OpstartFiliaal = @filiaalnr", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		sqlCmd.AddSqlParameter("administratie", 1)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		DebugWriter.Instance.WriteLine("DboOptieGebruikersRow.GetAdministrativeMedewerkersVerkort resultaat")
		Return result
	End Function

	''' <summary>
	''' Returns all users with gebr_Klokken = 1, sorted by gebr_UserId. The flag is written into the
	''' statement itself, so this query takes no parameters and has no branch filter.
	''' </summary>
	Public Shared Function GetGebruikersVoorKlokken(ByVal connectionString As String) As IList(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Klokken = 1 ORDER BY gebr_UserId", False, connectionString)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Returns all users with all columns, sorted by gebr_UserId. With filiaalnr -1 no WHERE clause
	''' is used; otherwise only users whose starting branch matches are returned.
	''' </summary>
	Public Shared Function GetGebruikers(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As IList(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As ExtSqlCommand
		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers ORDER BY gebr_UserId", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_OpstartFiliaal = @filiaalnr ORDER BY gebr_UserId", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function


	''' <summary>
	''' Looks up one user by id with only gebr_UserID, gebr_Naam and gebr_NaamVolledig.
	''' GetFirstDataRow supplies the row, and if no user has that id the method returns Nothing
	''' rather than an empty instance.
	''' </summary>
	Public Shared Function GetGebruikerVerkort(ByVal connectionString As String, ByVal userId As Short) As DboOptieGebruikersRow
		Dim result As DboOptieGebruikersRow = Nothing

		Dim sqlCmd As New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam, gebr_NaamVolledig FROM OptieGebruikers WHERE gebr_UserId = @value", False, connectionString)
		sqlCmd.AddSqlParameter("value", userId)
		Dim drv As DataRow = sqlCmd.GetFirstDataRow()
		If drv IsNot Nothing Then
			result = New DboOptieGebruikersRow(drv)
		End If

		Return result
	End Function

	''' <summary>
	''' Convenience overload that opens its own session from the connection string and delegates to
	''' the IDbSession overload. The Using block disposes the session once the list is built; the
	''' list is fully loaded by then, so it stays usable afterwards.
	''' </summary>
	Public Shared Function GetGebruikersVerkort(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As IList(Of DboOptieGebruikersRow)
		Dim result As IList(Of DboOptieGebruikersRow)
		Using dbSession As IDbSession = (New SqlSessionFactory(connectionString)).OpenSession()
			result = GetGebruikersVerkort(dbSession, filiaalnr)
		End Using
		Return result
	End Function

	''' <summary>
	''' Loads a reduced set of columns: id, the two name fields and the four role flags
	''' (administratie, inkoper, monteur, verkoper), sorted by id. This is enough to show users and
	''' their roles without loading passwords, photos or rates.
	''' </summary>
	Public Shared Function GetGebruikersVerkort(ByVal dbSession As IDbSession, Optional ByVal filiaalnr As Integer = -1) As IList(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		' Unlike GetMonteursVerkort, the command text is set after construction, so the branch
		' choice only changes CommandText and the optional parameter.
		Dim dataCmd As New DataCommand()
		If filiaalnr = -1 Then
			dataCmd.CommandText = "SELECT gebr_UserID, gebr_Naam, gebr_NaamVolledig, gebr_Administratie, gebr_Inkoper, gebr_Monteur, gebr_Verkoper FROM OptieGebruikers ORDER BY gebr_UserId"
		Else
			dataCmd.CommandText = "SELECT gebr_UserID, gebr_Naam, gebr_NaamVolledig, gebr_Administratie, gebr_Inkoper, gebr_Monteur, gebr_Verkoper FROM OptieGebruikers WHERE gebr_OpstartFiliaal = @filiaalnr ORDER BY gebr_UserId"
			dataCmd.AddParameter("filiaalnr", filiaalnr)
		End If
		Dim dtr As DataTable
		dtr = dbSession.GetDataTable(dataCmd)
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function


	''' <summary>
	''' Returns users with gebr_Planbaar = 1, all columns, sorted by id, optionally narrowed to one
	''' starting branch when filiaalnr is not -1.
	''' </summary>
	Public Shared Function GetGebruikersPlanbaar(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As IList(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As ExtSqlCommand
		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Planbaar = 1 ORDER BY gebr_UserId", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_Planbaar = 1 AND gebr_OpstartFiliaal = @filiaalnr ORDER BY gebr_UserId", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Reduced variant of GetGebruikersPlanbaar that fetches only id, name and the gebr_Planbaar
	''' flag.
	''' </summary>
	Public Shared Function GetGebruikersPlanbaarVerkort(ByVal connectionString As String, Optional ByVal filiaalnr As Integer = -1) As IList(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As ExtSqlCommand
		If filiaalnr = -1 Then
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam, gebr_Planbaar FROM OptieGebruikers WHERE gebr_Planbaar = 1 ORDER BY gebr_UserId", False, connectionString)
		Else
			sqlCmd = New ExtSqlCommand("SELECT gebr_UserID, gebr_Naam, gebr_Planbaar FROM OptieGebruikers WHERE gebr_Planbaar = 1 AND gebr_OpstartFiliaal = @filiaalnr ORDER BY gebr_UserId", False, connectionString)
			sqlCmd.AddSqlParameter("filiaalnr", filiaalnr)
		End If
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Returns every user linked to the given group through OptieGroepUsers. The inner join drops
	''' group rows whose user id has no matching user, and only the OptieGebruikers columns are
	''' selected, so each row maps directly onto this class.
	''' </summary>
	Public Shared Function GetGebruikersInGroep(ByVal connectionString As String, ByVal groepnr As Integer) As List(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As New ExtSqlCommand("SELECT OptieGebruikers.*" & _
										" FROM OptieGroepUsers INNER JOIN OptieGebruikers ON OptieGebruikers.gebr_UserId = OptieGroepUsers.gebro_UserID" & _
										" WHERE gebro_GroepID = @groepnr", False, connectionString)
		sqlCmd.AddSqlParameter("@groepnr", groepnr)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Returns every user that is not a member of the given group. The subquery collects the user
	''' ids linked to the group through the same join as GetGebruikersInGroep, and NOT IN keeps the
	''' rest. For example, with users 1, 2 and 3 and only user 2 in the group, users 1 and 3 are
	''' returned.
	''' </summary>
	Public Shared Function GetGebruikersNietInGroep(ByVal connectionString As String, ByVal groepnr As Integer) As List(Of DboOptieGebruikersRow)
		Dim result As New List(Of DboOptieGebruikersRow)

		Dim sqlCmd As New ExtSqlCommand("SELECT OptieGebruikers.*" & _
										" FROM OptieGebruikers WHERE gebr_userid NOT IN ( Select gebr_UserId FROM OptieGroepUsers INNER JOIN OptieGebruikers ON OptieGebruikers.gebr_UserId = OptieGroepUsers.gebro_UserID" & _
										" WHERE gebro_GroepID = @groepnr )", False, connectionString)
		sqlCmd.AddSqlParameter("@groepnr", groepnr)
		Dim dtr As DataTable
		dtr = sqlCmd.GetDataTable()
		If dtr IsNot Nothing Then
			For Each drv As DataRow In dtr.Rows
				result.Add(New DboOptieGebruikersRow(drv))
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Full-column counterpart of GetGebruikerVerkort: looks up one user by id and returns Nothing
	''' when no row is found.
	''' </summary>
	Public Shared Function GetGebruiker(ByVal connectionString As String, ByVal userId As Short) As DboOptieGebruikersRow
		Dim result As DboOptieGebruikersRow = Nothing

		Dim sqlCmd As New ExtSqlCommand("SELECT * FROM OptieGebruikers WHERE gebr_UserId = @value", False, connectionString)
		sqlCmd.AddSqlParameter("value", userId)
		Dim drv As DataRow = sqlCmd.GetFirstDataRow()
		If drv IsNot Nothing Then
			result = New DboOptieGebruikersRow(drv)
		End If

		Return result
	End Function

	''' <summary>
	''' Returns the runtime type of this row class, for callers that need a Type without an
	''' instance.
	''' </summary>
	Public Shared Function EmptyType() As System.Type
		Return GetType(DboOptieGebruikersRow)
	End Function

#End Region

#Region "CHECK METHODS  --------------"

	''' <summary>
	''' True when the user's category mask shares at least one bit with the requested category. A
	''' stored bit 0 makes gebr_Categorieen report 2147483646 (bits 1 to 30 set), so such a user
	''' matches any single category in that range. Example: stored 12 (bits 2 and 3) and category 4
	''' gives 12 And 4 = 4, which is greater than 0, so True.
	''' </summary>
	Public Function CheckCategorie(ByVal categorie As Enums.EwModuleCategories) As Boolean
		If (gebr_Categorieen And 1) = 1 OrElse (gebr_Categorieen And categorie) > 0 Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Tests a whole mask of categories at once. If the requested mask itself has bit 0 set, the
	''' result is True whatever the user holds. Otherwise it is True when any requested bit is also
	''' in the user's mask; for example, requested 6 against user 4 gives 4, so True.
	''' </summary>
	Public Function CheckCategories(ByVal categories As Integer) As Boolean
		If (categories And 1) = 1 OrElse (gebr_Categorieen And categories) > 0 Then
			Return True
		Else
			Return False
		End If
	End Function

#End Region

#Region "ONLY CODE NEEDED TO MAP DATAROW TO SCHEMA ----------"

	''' <summary>
	''' Exposes the stored photo bytes as a Bitmap and stores an assigned Bitmap back as PNG bytes.
	''' No change notification is raised for this property.
	''' </summary>
	Public Property gebr_Foto As Drawing.Bitmap
		Get
			If LinkedDataRow IsNot Nothing AndAlso LinkedDataRow("gebr_Foto") IsNot Nothing AndAlso Not IsDBNull("gebr_Foto") Then
				' The column holds raw image bytes, so the cast to a Byte array is what lets the
				' Bitmap be decoded from a stream.
				Dim bytes As Byte() = DirectCast(LinkedDataRow("gebr_Foto"), Byte())
				' The stream stays open for the lifetime of the Bitmap, as GDI+ requires.
				Dim ms As New IO.MemoryStream(bytes)
				Return New Drawing.Bitmap(ms)
			Else
				Return Nothing
			End If
		End Get
		Set(ByVal value As Drawing.Bitmap)
			' A non-empty image is encoded as PNG whatever its original format, so reading it back
			' always yields a PNG-decoded Bitmap.
			If value IsNot Nothing AndAlso LinkedDataRow IsNot Nothing Then
				Using ms As New IO.MemoryStream
					value.Save(ms, Drawing.Imaging.ImageFormat.Png)
					LinkedDataRow("gebr_Foto") = ms.ToArray()
				End Using
			Else
				' Assigning Nothing clears the photo by writing DBNull into the column.
				LinkedDataRow("gebr_Foto") = DBNull.Value
			End If

		End Set
	End Property

	''' <summary>
	''' Presents the category mask as a comma-separated list of the numeric values of the defined
	''' EwModuleCategories flags that are set. For example, a mask of 6 where 2 and 4 are both
	''' defined flags gives "2, 4". Undefined bits are left out of the text.
	''' </summary>
	Public Property gebr_CategorieenString As String
		Get
			Dim ret As String = ""
			' Each pass tests one single-bit value, 1 << iEnumIndex, so only single-flag enum
			' members can appear in the text; combined members are never listed.
			For iEnumIndex As Integer = 0 To 31
				Dim enumValue As Integer = 1 << iEnumIndex
				If [Enum].IsDefined(GetType(EwModuleCategories), enumValue) Then
					If (enumValue And gebr_Categorieen) > 0 Then
						' ret.Count counts characters, so a separator is only added once something
						' is already in the string.
						If ret.Count > 0 Then
							ret = ret & ", "
						End If
						ret = ret & enumValue.ToString
					End If
				End If
			Next
			Return ret
		End Get
		Set(value As String)
			' Rebuilds the mask from the text. Several comma-separated values are each checked
			' with IsDefined and ORed together, while a single value is taken as is without that
			' check. An empty or Nothing string starts from 0.
			Dim categorien As Integer = 0
			If Not String.IsNullOrEmpty(value) Then
				If value.Contains(",") Then
					' set checkbox settings to settings values
					Dim splitVals() As String = value.Split(",")
					For Each nSet As String In splitVals
						' CInt throws on an entry that is not a number, so every element of the
						' text has to be numeric.
						If [Enum].IsDefined(GetType(EwModuleCategories), CInt(nSet)) Then
							categorien = categorien Or CInt(nSet)
						End If
					Next
				Else
					categorien = CInt(value)
				End If
			End If
			' After parsing, every bit from 0 to 30 that is not a defined category is switched on.
			' Undefined bits are thus always stored as set, and they never show up in the getter's
			' text, so reading the string back gives the same list.
			For iEnumIndex As Integer = 0 To 30
				Dim enumValue As Integer = 1 << iEnumIndex
				If Not [Enum].IsDefined(GetType(EwModuleCategories), enumValue) Then
					categorien = categorien Or enumValue
				End If
			Next
			' Going through gebr_Categorieen makes its setter raise notifications for both the
			' integer and the string property.
			gebr_Categorieen = categorien
		End Set
	End Property

	''' <summary>
	''' Like most properties below, the setter compares with the stored value first, so assigning an
	''' unchanged value neither writes the row nor raises PropertyChanged.
	''' </summary>
	Public Property gebr_UserId As Short
		Get
			Return GetShortValue("gebr_UserId")
		End Get
		Set(value As Short)
			If GetShortValue("gebr_UserId") <> value Then
				SetShortValue("gebr_UserId", value)
				NotifyPropertyChanged("gebr_UserId")
			End If
		End Set
	End Property

	Public Property gebr_Naam As String
		Get
			Return GetStringValue("gebr_Naam")
		End Get
		Set(value As String)
			If GetStringValue("gebr_Naam") <> value Then
				SetStringValue("gebr_Naam", value)
				NotifyPropertyChanged("gebr_Naam")
			End If
		End Set
	End Property

	Public Property gebr_NaamVolledig As String
		Get
			Return GetStringValue("gebr_NaamVolledig")
		End Get
		Set(value As String)
			If GetStringValue("gebr_NaamVolledig") <> value Then
				SetStringValue("gebr_NaamVolledig", value)
				NotifyPropertyChanged("gebr_NaamVolledig")
			End If
		End Set
	End Property

	''' <summary>
	''' The colour is stored as a 32-bit ARGB integer; FromArgb and ToArgb convert in both
	''' directions, keeping the alpha channel.
	''' </summary>
	Public Property gebr_Kleur As Drawing.Color
		Get
			Return Drawing.Color.FromArgb(GetIntegerValue("gebr_Kleur"))
		End Get
		Set(value As Drawing.Color)
			' OverwriteMode forces the write and the notification even when the stored value
			' already matches.
			If GetIntegerValue("gebr_Kleur") <> value.ToArgb() OrElse OverwriteMode Then
				SetIntegerValue("gebr_Kleur", value.ToArgb())
				NotifyPropertyChanged("gebr_Kleur")
			End If
		End Set
	End Property

	Public Property gebr_Verkoper As Boolean
		Get
			Return GetBooleanValue("gebr_Verkoper")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Verkoper") <> value Then
				SetBooleanValue("gebr_Verkoper", value)
				NotifyPropertyChanged("gebr_Verkoper")
			End If
		End Set
	End Property

	Public Property gebr_Inkoper As Boolean
		Get
			Return GetBooleanValue("gebr_Inkoper")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Inkoper") <> value Then
				SetBooleanValue("gebr_Inkoper", value)
				NotifyPropertyChanged("gebr_Inkoper")
			End If
		End Set
	End Property

	Public Property gebr_Monteur As Boolean
		Get
			Return GetBooleanValue("gebr_Monteur")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Monteur") <> value Then
				SetBooleanValue("gebr_Monteur", value)
				NotifyPropertyChanged("gebr_Monteur")
			End If
		End Set
	End Property

	Public Property gebr_Administratie As Boolean
		Get
			Return GetBooleanValue("gebr_Administratie")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Administratie") <> value Then
				SetBooleanValue("gebr_Administratie", value)
				NotifyPropertyChanged("gebr_Administratie")
			End If
		End Set
	End Property

	Public Property gebr_Klokken As Boolean
		Get
			Return GetBooleanValue("gebr_Klokken")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Klokken") <> value Then
				SetBooleanValue("gebr_Klokken", value)
				NotifyPropertyChanged("gebr_Klokken")
			End If
		End Set
	End Property

	Public Property gebr_Password As String
		Get
			Return GetStringValue("gebr_Password")
		End Get
		Set(value As String)
			If GetStringValue("gebr_Password") <> value Then
				SetStringValue("gebr_Password", value)
				NotifyPropertyChanged("gebr_Password")
			End If
		End Set
	End Property

	Public Property gebr_PartsnetGebruiker As Short
		Get
			Return GetShortValue("gebr_PartsnetGebruiker")
		End Get
		Set(value As Short)
			If GetShortValue("gebr_PartsnetGebruiker") <> value Then
				SetShortValue("gebr_PartsnetGebruiker", value)
				NotifyPropertyChanged("gebr_PartsnetGebruiker")
			End If
		End Set
	End Property

	Public Property gebr_OpstartFiliaal As Short
		Get
			Return GetShortValue("gebr_OpstartFiliaal")
		End Get
		Set(value As Short)
			If GetShortValue("gebr_OpstartFiliaal") <> value Then
				SetShortValue("gebr_OpstartFiliaal", value)
				NotifyPropertyChanged("gebr_OpstartFiliaal")
			End If
		End Set
	End Property

	Public Property gebr_BarcodePas As String
		Get
			Return GetStringValue("gebr_BarcodePas")
		End Get
		Set(value As String)
			If GetStringValue("gebr_BarcodePas") <> value Then
				SetStringValue("gebr_BarcodePas", value)
				NotifyPropertyChanged("gebr_BarcodePas")
			End If
		End Set
	End Property

	Public Property gebr_MGCheckInOrder As Boolean
		Get
			Return GetBooleanValue("gebr_MGCheckInOrder")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_MGCheckInOrder") <> value Then
				SetBooleanValue("gebr_MGCheckInOrder", value)
				NotifyPropertyChanged("gebr_MGCheckInOrder")
			End If
		End Set
	End Property

	Public Property gebr_IOCheckInOrder As Boolean
		Get
			Return GetBooleanValue("gebr_IOCheckInOrder")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_IOCheckInOrder") <> value Then
				SetBooleanValue("gebr_IOCheckInOrder", value)
				NotifyPropertyChanged("gebr_IOCheckInOrder")
			End If
		End Set
	End Property

	Public Property gebr_AldocCatalogus As String
		Get
			Return GetStringValue("gebr_AldocCatalogus")
		End Get
		Set(value As String)
			If GetStringValue("gebr_AldocCatalogus") <> value Then
				SetStringValue("gebr_AldocCatalogus", value)
				NotifyPropertyChanged("gebr_AldocCatalogus")
			End If
		End Set
	End Property

	Public Property gebr_AldocGebruikersnaam As String
		Get
			Return GetStringValue("gebr_AldocGebruikersnaam")
		End Get
		Set(value As String)
			If GetStringValue("gebr_AldocGebruikersnaam") <> value Then
				SetStringValue("gebr_AldocGebruikersnaam", value)
				NotifyPropertyChanged("gebr_AldocGebruikersnaam")
			End If
		End Set
	End Property

	Public Property gebr_AldocPassword As String
		Get
			Return GetStringValue("gebr_AldocPassword")
		End Get
		Set(value As String)
			If GetStringValue("gebr_AldocPassword") <> value Then
				SetStringValue("gebr_AldocPassword", value)
				NotifyPropertyChanged("gebr_AldocPassword")
			End If
		End Set
	End Property

	Public Property gebr_AldocURL As String
		Get
			Return GetStringValue("gebr_AldocURL")
		End Get
		Set(value As String)
			If GetStringValue("gebr_AldocURL") <> value Then
				SetStringValue("gebr_AldocURL", value)
				NotifyPropertyChanged("gebr_AldocURL")
			End If
		End Set
	End Property

	Public Property gebr_EditPassword As String
		Get
			Return GetStringValue("gebr_EditPassword")
		End Get
		Set(value As String)
			If GetStringValue("gebr_EditPassword") <> value Then
				SetStringValue("gebr_EditPassword", value)
				NotifyPropertyChanged("gebr_EditPassword")
			End If
		End Set
	End Property

	Public Property gebr_EmailAdres As String
		Get
			Return GetStringValue("gebr_EmailAdres")
		End Get
		Set(value As String)
			If GetStringValue("gebr_EmailAdres") <> value Then
				SetStringValue("gebr_EmailAdres", value)
				NotifyPropertyChanged("gebr_EmailAdres")
			End If
		End Set
	End Property

	Public Property gebr_Toestelnr As Integer
		Get
			Return GetIntegerValue("gebr_Toestelnr")
		End Get
		Set(value As Integer)
			If GetIntegerValue("gebr_Toestelnr") <> value Then
				SetIntegerValue("gebr_Toestelnr", value)
				NotifyPropertyChanged("gebr_Toestelnr")
			End If
		End Set
	End Property

	Public Property gebr_ToegestaneFilialen As String
		Get
			Return GetStringValue("gebr_ToegestaneFilialen")
		End Get
		Set(value As String)
			If GetStringValue("gebr_ToegestaneFilialen") <> value Then
				SetStringValue("gebr_ToegestaneFilialen", value)
				NotifyPropertyChanged("gebr_ToegestaneFilialen")
			End If
		End Set
	End Property

	Public Property gebr_ToonPopupBijAwijkendFiliaal As Boolean
		Get
			Return GetBooleanValue("gebr_ToonPopupBijAwijkendFiliaal")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_ToonPopupBijAwijkendFiliaal") <> value Then
				SetBooleanValue("gebr_ToonPopupBijAwijkendFiliaal", value)
				NotifyPropertyChanged("gebr_ToonPopupBijAwijkendFiliaal")
			End If
		End Set
	End Property

	Public Property gebr_Keurmeester As Boolean
		Get
			Return GetBooleanValue("gebr_Keurmeester")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Keurmeester") <> value Then
				SetBooleanValue("gebr_Keurmeester", value)
				NotifyPropertyChanged("gebr_Keurmeester")
			End If
		End Set
	End Property

	Public Property gebr_KeurmeesterPasnummer As String
		Get
			Return GetStringValue("gebr_KeurmeesterPasnummer")
		End Get
		Set(value As String)
			If GetStringValue("gebr_KeurmeesterPasnummer") <> value Then
				SetStringValue("gebr_KeurmeesterPasnummer", value)
				NotifyPropertyChanged("gebr_KeurmeesterPasnummer")
			End If
		End Set
	End Property

	Public Property Uid As Short
		Get
			Return GetShortValue("Uid")
		End Get
		Set(value As Short)
			If GetShortValue("Uid") <> value Then
				SetShortValue("Uid", value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property

	Public Property gebr_EmailPrinterGebruiken As Boolean
		Get
			Return GetBooleanValue("gebr_EmailPrinterGebruiken")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_EmailPrinterGebruiken") <> value Then
				SetBooleanValue("gebr_EmailPrinterGebruiken", value)
				NotifyPropertyChanged("gebr_EmailPrinterGebruiken")
			End If
		End Set
	End Property

	Public Property TmsUpdate As DateTime
		Get
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set(value As DateTime)
			If GetDateTimeValue("TmsUpdate") <> value Then
				SetDateTimeValue("TmsUpdate", value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property

	Public Property TmsCreate As DateTime
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set(value As DateTime)
			If GetDateTimeValue("TmsCreate") <> value Then
				SetDateTimeValue("TmsCreate", value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property

	Public Property gebr_Keurmeesternaam As String
		Get
			Return GetStringValue("gebr_Keurmeesternaam")
		End Get
		Set(value As String)
			If GetStringValue("gebr_Keurmeesternaam") <> value Then
				SetStringValue("gebr_Keurmeesternaam", value)
				NotifyPropertyChanged("gebr_Keurmeesternaam")
			End If
		End Set
	End Property

	Public Property gebr_Uurtarief As Decimal
		Get
			Return GetDecimalValue("gebr_Uurtarief")
		End Get
		Set(value As Decimal)
			' As with gebr_Kleur, OverwriteMode makes the rate be written and announced even when
			' unchanged.
			If GetDecimalValue("gebr_Uurtarief") <> value OrElse OverwriteMode Then
				SetDecimalValue("gebr_Uurtarief", value)
				NotifyPropertyChanged("gebr_Uurtarief")
			End If
		End Set
	End Property

	Public Property gebr_Kostprijs As Decimal
		Get
			Return GetDecimalValue("gebr_Kostprijs")
		End Get
		Set(value As Decimal)
			' Same OverwriteMode rule as gebr_Uurtarief.
			If GetDecimalValue("gebr_Kostprijs") <> value OrElse OverwriteMode Then
				SetDecimalValue("gebr_Kostprijs", value)
				NotifyPropertyChanged("gebr_Kostprijs")
			End If
		End Set
	End Property

	Public Property gebr_Pinkode As String
		Get
			Return GetStringValue("gebr_Pinkode")
		End Get
		Set(value As String)
			If GetStringValue("gebr_Pinkode") <> value Then
				SetStringValue("gebr_Pinkode", value)
				NotifyPropertyChanged("gebr_Pinkode")
			End If
		End Set
	End Property

	Public Property gebr_ToonFinancieleGegevens As Boolean
		Get
			Return GetBooleanValue("gebr_ToonFinancieleGegevens")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_ToonFinancieleGegevens") <> value Then
				SetBooleanValue("gebr_ToonFinancieleGegevens", value)
				NotifyPropertyChanged("gebr_ToonFinancieleGegevens")
			End If
		End Set
	End Property

	''' <summary>
	''' Bit 0 in the stored mask acts as an all-categories marker. The getter then reports
	''' 2147483646, which is bits 1 to 30 all set, instead of the raw value. Bit 31 is never
	''' included.
	''' </summary>
	Public Property gebr_Categorieen As Integer
		Get
			Dim waarde As Integer = GetIntegerValue("gebr_Categorieen")
			' Example: stored 1 or 5 both read back as 2147483646, while stored 6 reads back as 6.
			If (waarde And 1) = 1 Then
				Return 2147483646
			Else
				Return waarde
			End If
		End Get
		Set(value As Integer)
			' The comparison uses the raw stored value rather than the getter's result, so writing
			' 2147483646 over a stored 1 is still seen as a change and is written.
			If GetIntegerValue("gebr_Categorieen") <> value Then
				SetIntegerValue("gebr_Categorieen", value)
				NotifyPropertyChanged("gebr_Categorieen")
				' The string view is derived from this mask, so bindings to it are told to refresh
				' as well.
				NotifyPropertyChanged("gebr_CategorieenString")
			End If
		End Set
	End Property

	Public Property gebr_Planbaar As Boolean
		Get
			Return GetBooleanValue("gebr_Planbaar")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_Planbaar") <> value Then
				SetBooleanValue("gebr_Planbaar", value)
				NotifyPropertyChanged("gebr_Planbaar")
			End If
		End Set
	End Property

	Public Property gebr_PlanningWijzigen As Boolean
		Get
			Return GetBooleanValue("gebr_PlanningWijzigen")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_PlanningWijzigen") <> value Then
				SetBooleanValue("gebr_PlanningWijzigen", value)
				NotifyPropertyChanged("gebr_PlanningWijzigen")
			End If
		End Set
	End Property

	Public Property gebr_PlanningVerwijderen As Boolean
		Get
			Return GetBooleanValue("gebr_PlanningVerwijderen")
		End Get
		Set(value As Boolean)
			If GetBooleanValue("gebr_PlanningVerwijderen") <> value Then
				SetBooleanValue("gebr_PlanningVerwijderen", value)
				NotifyPropertyChanged("gebr_PlanningVerwijderen")
			End If
		End Set
	End Property

#End Region

	''' <summary>
	''' Creates an instance without a linked row; row-backed properties then depend on how the base
	''' class handles a missing row, and setting gebr_Foto assumes a linked row.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Links the instance to an existing DataRow; all row-backed properties read and write through
	''' it, so changes land directly in that row and its table.
	''' </summary>
	Public Sub New(ByVal dr As DataRow)
		MyBase.New(dr)
	End Sub

End Class
