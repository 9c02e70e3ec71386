' Maps a row of the RelAdres table to typed address properties through ExtDataRowMapper and adds a
' shared lookup, GetAdres. The properties cover relation number, address kind, standard flag,
' name, street, number, postcode, place, country, timestamps and Uid. GetAdres builds a
' parameterized query for one standard address of a given kind. It wraps the first returned row in
' a new instance, or yields Nothing when no row matches.
Imports System.Data.SqlClient
Imports Prinevia.EasyCore
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboRelAdresRow
	Inherits ExtDataRowMapper(Of DboRelAdresRow)

	''' <summary>
	''' Returns this mapper's Type; no instance and no data access are involved.
	''' </summary>
	Public Shared Function EmptyType() As Type
		Return GetType(DboRelAdresRow)
	End Function

#Region "Public Properties"

	Public Property adr_InternAdresnr As Integer
		Get
			Return GetIntegerValue("adr_InternAdresnr")
		End Get
		Set
			' Setters in this class write and notify only on change, and no OverwriteMode override
			' exists, so assigning the stored value again does nothing.
			If GetIntegerValue("adr_InternAdresnr") <> Value Then
				SetIntegerValue("adr_InternAdresnr", Value)
				NotifyPropertyChanged("adr_InternAdresnr")
			End If
		End Set
	End Property

	''' <summary>
	''' Relatienummer (niet uniek)
	''' </summary>
	Public Property adr_Relatienr As Integer
		Get
			Return GetIntegerValue("adr_Relatienr")
		End Get
		Set
			If GetIntegerValue("adr_Relatienr") <> Value Then
				SetIntegerValue("adr_Relatienr", Value)
				NotifyPropertyChanged("adr_Relatienr")
			End If
		End Set
	End Property

	''' <summary>
	''' Soort adres zie ewdb.EwSoortAdres.
	''' </summary>
	Public Property adr_SoortAdres As Int16
		Get
			Return GetShortValue("adr_SoortAdres")
		End Get
		Set
			' Stored as Int16; GetAdres compares this column with the numeric value of an
			' Enums.EwSoortAdres member.
			If GetShortValue("adr_SoortAdres") <> Value Then
				SetShortValue("adr_SoortAdres", Value)
				NotifyPropertyChanged("adr_SoortAdres")
			End If
		End Set
	End Property

	''' <summary>
	''' Geeft aan of het om een (1)standaard adres gaat
	''' </summary>
	Public Property adr_Standaard As Int16
		Get
			Return GetShortValue("adr_Standaard")
		End Get
		Set
			' GetAdres only matches rows where this flag is exactly 1.
			If GetShortValue("adr_Standaard") <> Value Then
				SetShortValue("adr_Standaard", Value)
				NotifyPropertyChanged("adr_Standaard")
			End If
		End Set
	End Property


	Public Property adr_Naam As String
		Get
			Return GetStringValue("adr_Naam")
		End Get
		Set
			' VB's <> on strings treats Nothing and an empty string as equal. Replacing "" with
			' Nothing, or the reverse, is therefore seen as no change: nothing is written and no
			' notification fires.
			If GetStringValue("adr_Naam") <> Value Then
				SetStringValue("adr_Naam", Value)
				NotifyPropertyChanged("adr_Naam")
			End If
		End Set
	End Property

	Public Property adr_Adres As String
		Get
			Return GetStringValue("adr_Adres")
		End Get
		Set
			If GetStringValue("adr_Adres") <> Value Then
				SetStringValue("adr_Adres", Value)
				NotifyPropertyChanged("adr_Adres")
			End If
		End Set
	End Property

	Public Property adr_Nr As String
		Get
			Return GetStringValue("adr_Nr")
		End Get
		Set
			If GetStringValue("adr_Nr") <> Value Then
				SetStringValue("adr_Nr", Value)
				NotifyPropertyChanged("adr_Nr")
			End If
		End Set
	End Property

	Public Property adr_Postcode As String
		Get
			Return GetStringValue("adr_Postcode")
		End Get
		Set
			If GetStringValue("adr_Postcode") <> Value Then
				SetStringValue("adr_Postcode", Value)
				NotifyPropertyChanged("adr_Postcode")
			End If
		End Set
	End Property

	Public Property adr_Plaats As String
		Get
			Return GetStringValue("adr_Plaats")
		End Get
		Set
			If GetStringValue("adr_Plaats") <> Value Then
				SetStringValue("adr_Plaats", Value)
				NotifyPropertyChanged("adr_Plaats")
			End If
		End Set
	End Property

	Public Property adr_Land As String
		Get
			Return GetStringValue("adr_Land")
		End Get
		Set
			If GetStringValue("adr_Land") <> Value Then
				SetStringValue("adr_Land", Value)
				NotifyPropertyChanged("adr_Land")
			End If
		End Set
	End Property

	Public Property TmsUpdate As DateTime
		Get
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set
			' DateTime inequality compares ticks only, so a value that differs from the stored one
			' only in Kind counts as unchanged.
			If GetDateTimeValue("TmsUpdate") <> Value Then
				SetDateTimeValue("TmsUpdate", Value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property

	Public Property TmsCreate As DateTime
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set
			If GetDateTimeValue("TmsCreate") <> Value Then
				SetDateTimeValue("TmsCreate", Value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property

	Public Property Uid As Int16
		Get
			Return GetShortValue("Uid")
		End Get
		Set
			If GetShortValue("Uid") <> Value Then
				SetShortValue("Uid", Value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property


#End Region

#Region "Constructors"
	Public Sub New()
		MyBase.new()
	End Sub
	Public Sub New(dr As DataRow)
		MyBase.New(dr)
	End Sub
#End Region

#Region "Static members"

	''' <summary>
	''' Given relatienr 42 and a kind whose value is 2, it matches rows with adr_Relatienr = 42,
	''' adr_Standaard = 1 and adr_SoortAdres = 2. It returns Nothing when the query yields no row.
	''' </summary>
	Public Shared Function GetAdres(connectionString As String, relatienr As Integer, adressoort As Enums.EwSoortAdres) As DboRelAdresRow
		' TOP (1) has no ORDER BY, so when several standard rows of the same kind exist for one
		' relation, SQL Server may return any one of them.
		Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM RelAdres WHERE adr_Relatienr = @relatienr AND adr_Standaard = 1 AND adr_SoortAdres = @adressoort", False, connectionString)
		cmd.AddSqlParameter("@relatienr", relatienr)
		' The enum is passed as its Integer value, so the parameter compares numerically with the
		' Int16 column.
		cmd.AddSqlParameter("@adressoort", CInt(adressoort))
		Dim dr = cmd.GetFirstDataRow
		If dr Is Nothing Then
			Return Nothing
		Else
			Return New DboRelAdresRow(dr)
		End If
	End Function

#End Region

End Class
