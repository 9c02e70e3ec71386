' Maps one row of the bdrnaam table to typed properties and provides static lookups that find rows
' by the bdr_Filiaalnr column. Each lookup runs a query, takes a DataRow (or a DataTable for the
' full list) and wraps each row in a new instance through the DataRow constructor, returning
' Nothing when no row matches. Every property reads its column by name through the base mapper's
' typed Get*Value methods. Every setter writes through the matching Set*Value method and calls
' NotifyPropertyChanged only when the new value differs from the stored one. The lookups accept a
' connection string, an IDbContext or an IDbSession.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

<Serializable()> Public Class DboBdrnaamRow
    Inherits ExtDataRowMapper(Of DboBdrnaamRow)

    ''' <summary>
    ''' Gives the mapped Type without needing an instance, for code that works with the type rather
    ''' than with a row.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboBdrnaamRow)
    End Function


    ''' <summary>
    ''' Opens its own ExtDbContext for this one lookup and disposes it when the Using block ends,
    ''' including when the query throws. The work is done by the IDbContext overload, so both
    ''' overloads return the same row or Nothing.
    ''' </summary>
    Public Shared Function GetById(ByVal connectionstring As String, ByVal filiaalnr As Integer) As DboBdrnaamRow
        Dim result As DboBdrnaamRow
        Using db As New ExtDbContext(connectionstring)
            result = GetById(db, filiaalnr)
        End Using
        Return result
    End Function


    Public Shared Function GetById(ByVal db As IDbContext, ByVal filiaalnr As Integer) As DboBdrnaamRow
        Dim sql As String = "select * from bdrnaam where (bdr_filiaalnr = @p0)"
        Dim dr As DataRow = db.GetFirstDataRow(sql, filiaalnr)
        ' A missing branch is reported as Nothing rather than as an exception, so callers must
        ' check the result before using it.
        If dr Is Nothing Then
            Return Nothing
        End If
        Return New DboBdrnaamRow(dr)
    End Function


	''' <summary>
	''' Loads every bdrnaam row into a new list, ordered by bdr_Filiaalnr ascending. The result is
	''' never Nothing: when the command yields no table or an empty one, the list is simply empty.
	''' </summary>
	Public Shared Function GetFilialen(ByVal connectionstring As String) As IList(Of DboBdrnaamRow)
		Dim result As IList(Of DboBdrnaamRow) = New List(Of DboBdrnaamRow)
		Dim dt As DataTable
		Dim sqlCommand As ExtSqlCommand
		sqlCommand = New ExtSqlCommand("SELECT * FROM Bdrnaam ORDER BY bdr_Filiaalnr", False, connectionstring)
		dt = sqlCommand.GetDataTable
		' Guards against GetDataTable returning Nothing, so the loop never runs on a missing table
		' and the empty list is returned instead.
		If Not dt Is Nothing Then
			For Each dr As DataRow In dt.Rows
				result.Add(New DboBdrnaamRow(dr))
			Next
		End If
		Return result
	End Function


	''' <summary>
	''' Follows the same pattern as GetById with a connection string: a short-lived ExtDbContext
	''' wraps the call to the IDbContext overload and is disposed afterwards, even on an exception.
	''' </summary>
	Public Shared Function GetFiliaal(ByVal connectionstring As String, ByVal filiaalnr As Integer) As DboBdrnaamRow
		Dim result As DboBdrnaamRow
		Using db As ExtDbContext = New ExtDbContext(connectionstring)
			result = DboBdrnaamRow.GetFiliaal(db, filiaalnr)
		End Using
		Return result
	End Function


	Public Shared Function GetFiliaal(ByVal db As IDbContext, ByVal filiaalnr As Integer) As DboBdrnaamRow
		Dim result As DboBdrnaamRow = Nothing
		Dim sqlCommand As ExtSqlCommand

		sqlCommand = New ExtSqlCommand("SELECT * FROM Bdrnaam WHERE bdr_Filiaalnr = @value")
		sqlCommand.AddSqlParameter("@value", filiaalnr)
		Dim dr As DataRow = db.GetFirstDataRow(sqlCommand)
		If Not dr Is Nothing Then
			result = New DboBdrnaamRow(dr)
		End If
		Return result
	End Function


	Public Shared Function GetFiliaal(dbSession As IDbSession, ByVal filiaalnr As Integer) As DboBdrnaamRow
		Dim result As DboBdrnaamRow
		Dim dr As DataRow
		dr = dbSession.GetFirstDataRow("SELECT * FROM Bdrnaam WHERE bdr_Filiaalnr = @p0", filiaalnr)
		If Not dr Is Nothing Then
			result = New DboBdrnaamRow(dr)
		Else
			result = Nothing
		End If
		Return result
	End Function


	''' <summary>
	''' Held as Short, while the lookups take an Integer filiaalnr for the same column. Like every
	''' setter in this class, it compares before writing, so assigning the current value again
	''' neither writes nor notifies.
	''' </summary>
	Public Property bdr_Filiaalnr() As Short
		Get
			Return GetShortValue("bdr_Filiaalnr")
		End Get
		Set(ByVal value As Short)
			If GetShortValue("bdr_Filiaalnr") <> value Then
				SetShortValue("bdr_Filiaalnr", value)
				NotifyPropertyChanged("bdr_Filiaalnr")
			End If
		End Set
	End Property


	''' <summary>
	''' String setters compare with VB's &lt;&gt; operator, under which Nothing and an empty string
	''' are equal. Changing one into the other therefore writes nothing and raises no notification.
	''' </summary>
	Public Property bdr_Bedrijfsnaam() As String
		Get
			Return GetStringValue("bdr_Bedrijfsnaam")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Bedrijfsnaam") <> value Then
				SetStringValue("bdr_Bedrijfsnaam", value)
				NotifyPropertyChanged("bdr_Bedrijfsnaam")
			End If
		End Set
	End Property


	Public Property bdr_Filiaalnaam() As String
		Get
			Return GetStringValue("bdr_Filiaalnaam")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Filiaalnaam") <> value Then
				SetStringValue("bdr_Filiaalnaam", value)
				NotifyPropertyChanged("bdr_Filiaalnaam")
			End If
		End Set
	End Property


	Public Property bdr_Filiaalnaamverkort() As String
		Get
			Return GetStringValue("bdr_Filiaalnaamverkort")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Filiaalnaamverkort") <> value Then
				SetStringValue("bdr_Filiaalnaamverkort", value)
				NotifyPropertyChanged("bdr_Filiaalnaamverkort")
			End If
		End Set
	End Property


	''' <summary>
	''' bdr_CorrAdres through bdr_CorrLand and the bdr_Vest properties below form two parallel
	''' groups with identical plain get/set behaviour. Nothing here copies values between the groups
	''' or keeps them in step.
	''' </summary>
	Public Property bdr_CorrAdres() As String
		Get
			Return GetStringValue("bdr_CorrAdres")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_CorrAdres") <> value Then
				SetStringValue("bdr_CorrAdres", value)
				NotifyPropertyChanged("bdr_CorrAdres")
			End If
		End Set
	End Property


	Public Property bdr_Corrnr() As String
		Get
			Return GetStringValue("bdr_Corrnr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Corrnr") <> value Then
				SetStringValue("bdr_Corrnr", value)
				NotifyPropertyChanged("bdr_Corrnr")
			End If
		End Set
	End Property


	Public Property bdr_CorrPostcode() As String
		Get
			Return GetStringValue("bdr_CorrPostcode")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_CorrPostcode") <> value Then
				SetStringValue("bdr_CorrPostcode", value)
				NotifyPropertyChanged("bdr_CorrPostcode")
			End If
		End Set
	End Property


	Public Property bdr_CorrPlaats() As String
		Get
			Return GetStringValue("bdr_CorrPlaats")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_CorrPlaats") <> value Then
				SetStringValue("bdr_CorrPlaats", value)
				NotifyPropertyChanged("bdr_CorrPlaats")
			End If
		End Set
	End Property


	Public Property bdr_CorrLand() As String
		Get
			Return GetStringValue("bdr_CorrLand")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_CorrLand") <> value Then
				SetStringValue("bdr_CorrLand", value)
				NotifyPropertyChanged("bdr_CorrLand")
			End If
		End Set
	End Property


	Public Property bdr_VestAdres() As String
		Get
			Return GetStringValue("bdr_VestAdres")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_VestAdres") <> value Then
				SetStringValue("bdr_VestAdres", value)
				NotifyPropertyChanged("bdr_VestAdres")
			End If
		End Set
	End Property


	Public Property bdr_Vestnr() As String
		Get
			Return GetStringValue("bdr_Vestnr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Vestnr") <> value Then
				SetStringValue("bdr_Vestnr", value)
				NotifyPropertyChanged("bdr_Vestnr")
			End If
		End Set
	End Property


	Public Property bdr_VestPostcode() As String
		Get
			Return GetStringValue("bdr_VestPostcode")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_VestPostcode") <> value Then
				SetStringValue("bdr_VestPostcode", value)
				NotifyPropertyChanged("bdr_VestPostcode")
			End If
		End Set
	End Property


	Public Property bdr_VestPlaats() As String
		Get
			Return GetStringValue("bdr_VestPlaats")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_VestPlaats") <> value Then
				SetStringValue("bdr_VestPlaats", value)
				NotifyPropertyChanged("bdr_VestPlaats")
			End If
		End Set
	End Property


	Public Property bdr_VestLand() As String
		Get
			Return GetStringValue("bdr_VestLand")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_VestLand") <> value Then
				SetStringValue("bdr_VestLand", value)
				NotifyPropertyChanged("bdr_VestLand")
			End If
		End Set
	End Property


	Public Property bdr_Telefoonnr() As String
		Get
			Return GetStringValue("bdr_Telefoonnr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Telefoonnr") <> value Then
				SetStringValue("bdr_Telefoonnr", value)
				NotifyPropertyChanged("bdr_Telefoonnr")
			End If
		End Set
	End Property


	Public Property bdr_Faxnr() As String
		Get
			Return GetStringValue("bdr_Faxnr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Faxnr") <> value Then
				SetStringValue("bdr_Faxnr", value)
				NotifyPropertyChanged("bdr_Faxnr")
			End If
		End Set
	End Property


	Public Property bdr_Mobiel() As String
		Get
			Return GetStringValue("bdr_Mobiel")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Mobiel") <> value Then
				SetStringValue("bdr_Mobiel", value)
				NotifyPropertyChanged("bdr_Mobiel")
			End If
		End Set
	End Property


	Public Property bdr_Email() As String
		Get
			Return GetStringValue("bdr_Email")
		End Get

		Set(ByVal value As String)
			' Leading and trailing whitespace is trimmed before the comparison, so " abc " is
			' stored as "abc", and assigning " abc " again raises no notification. A
			' whitespace-only value becomes an empty string, which the <> test treats as equal to
			' Nothing. Only this property trims; bdr_EmailKopie stores its value as given.
			If Not String.IsNullOrEmpty(value) Then
				value = value.Trim()
			End If
			If GetStringValue("bdr_Email") <> value Then
				SetStringValue("bdr_Email", value)
				NotifyPropertyChanged("bdr_Email")
			End If
		End Set
	End Property


	Public Property bdr_EmailKopie() As String
		Get
			Return GetStringValue("bdr_EmailKopie")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_EmailKopie") <> value Then
				SetStringValue("bdr_EmailKopie", value)
				NotifyPropertyChanged("bdr_EmailKopie")
			End If
		End Set
	End Property


	Public Property bdr_EMailAlgemeenTekst() As String
		Get
			Return GetStringValue("bdr_EMailAlgemeenTekst")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_EMailAlgemeenTekst") <> value Then
				SetStringValue("bdr_EMailAlgemeenTekst", value)
				NotifyPropertyChanged("bdr_EMailAlgemeenTekst")
			End If
		End Set
	End Property


	Public Property bdr_EMailFactuurTekst() As String
		Get
			Return GetStringValue("bdr_EMailFactuurTekst")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_EMailFactuurTekst") <> value Then
				SetStringValue("bdr_EMailFactuurTekst", value)
				NotifyPropertyChanged("bdr_EMailFactuurTekst")
			End If
		End Set
	End Property


	Public Property bdr_Website() As String
		Get
			Return GetStringValue("bdr_Website")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Website") <> value Then
				SetStringValue("bdr_Website", value)
				NotifyPropertyChanged("bdr_Website")
			End If
		End Set
	End Property


	Public Property bdr_Banknr() As String
		Get
			Return GetStringValue("bdr_Banknr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Banknr") <> value Then
				SetStringValue("bdr_Banknr", value)
				NotifyPropertyChanged("bdr_Banknr")
			End If
		End Set
	End Property


	Public Property bdr_Banknaam() As String
		Get
			Return GetStringValue("bdr_Banknaam")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Banknaam") <> value Then
				SetStringValue("bdr_Banknaam", value)
				NotifyPropertyChanged("bdr_Banknaam")
			End If
		End Set
	End Property


	Public Property bdr_Bankplaats() As String
		Get
			Return GetStringValue("bdr_Bankplaats")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Bankplaats") <> value Then
				SetStringValue("bdr_Bankplaats", value)
				NotifyPropertyChanged("bdr_Bankplaats")
			End If
		End Set
	End Property


	Public Property bdr_PostGironr() As String
		Get
			Return GetStringValue("bdr_PostGironr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_PostGironr") <> value Then
				SetStringValue("bdr_PostGironr", value)
				NotifyPropertyChanged("bdr_PostGironr")
			End If
		End Set
	End Property


	Public Property bdr_Kvknr() As String
		Get
			Return GetStringValue("bdr_Kvknr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Kvknr") <> value Then
				SetStringValue("bdr_Kvknr", value)
				NotifyPropertyChanged("bdr_Kvknr")
			End If
		End Set
	End Property


	Public Property bdr_Kvknaam() As String
		Get
			Return GetStringValue("bdr_Kvknaam")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Kvknaam") <> value Then
				SetStringValue("bdr_Kvknaam", value)
				NotifyPropertyChanged("bdr_Kvknaam")
			End If
		End Set
	End Property


	Public Property bdr_BTWNummer() As String
		Get
			Return GetStringValue("bdr_BTWNummer")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_BTWNummer") <> value Then
				SetStringValue("bdr_BTWNummer", value)
				NotifyPropertyChanged("bdr_BTWNummer")
			End If
		End Set
	End Property


	Public Property bdr_Kladblok() As String
		Get
			Return GetStringValue("bdr_Kladblok")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Kladblok") <> value Then
				SetStringValue("bdr_Kladblok", value)
				NotifyPropertyChanged("bdr_Kladblok")
			End If
		End Set
	End Property


	''' <summary>
	''' Integer setters follow the same compare-then-write rule, so assigning 0 over a stored 0 does
	''' nothing. No range is checked on any of these numbers.
	''' </summary>
	Public Property bdr_RC() As Integer
		Get
			Return GetIntegerValue("bdr_RC")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_RC") <> value Then
				SetIntegerValue("bdr_RC", value)
				NotifyPropertyChanged("bdr_RC")
			End If
		End Set
	End Property


	Public Property bdr_Klantnr() As Integer
		Get
			Return GetIntegerValue("bdr_Klantnr")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_Klantnr") <> value Then
				SetIntegerValue("bdr_Klantnr", value)
				NotifyPropertyChanged("bdr_Klantnr")
			End If
		End Set
	End Property


	Public Property bdr_Leveranciernr() As Integer
		Get
			Return GetIntegerValue("bdr_Leveranciernr")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_Leveranciernr") <> value Then
				SetIntegerValue("bdr_Leveranciernr", value)
				NotifyPropertyChanged("bdr_Leveranciernr")
			End If
		End Set
	End Property


	Public Property bdr_Kleur() As Integer
		Get
			Return GetIntegerValue("bdr_Kleur")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_Kleur") <> value Then
				SetIntegerValue("bdr_Kleur", value)
				NotifyPropertyChanged("bdr_Kleur")
			End If
		End Set
	End Property


	Public Property bdr_HFSRelatienr() As Integer
		Get
			Return GetIntegerValue("bdr_HFSRelatienr")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_HFSRelatienr") <> value Then
				SetIntegerValue("bdr_HFSRelatienr", value)
				NotifyPropertyChanged("bdr_HFSRelatienr")
			End If
		End Set
	End Property


    Public Property bdr_IncassoCID() As String
        Get
            Return GetStringValue("bdr_IncassoCID")
        End Get

        Set(ByVal value As String)
            If GetStringValue("bdr_IncassoCID") <> value Then
                SetStringValue("bdr_IncassoCID", value)
                NotifyPropertyChanged("bdr_IncassoCID")
            End If
        End Set
    End Property

	''' <summary>
	''' bdr_SmtpServer through bdr_SmtpPassword are plain stored values. This class only holds them
	''' and opens no mail connection itself.
	''' </summary>
	Public Property bdr_SmtpServer() As String
		Get
			Return GetStringValue("bdr_SmtpServer")
		End Get

		Set(ByVal value As String)
			If GetStringValue("bdr_SmtpServer") <> value Then
				SetStringValue("bdr_SmtpServer", value)
				NotifyPropertyChanged("bdr_SmtpServer")
			End If
		End Set
	End Property

	Public Property bdr_SmtpPort() As Integer
		Get
			Return GetIntegerValue("bdr_SmtpPort")
		End Get

		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_SmtpPort") <> value Then
				SetIntegerValue("bdr_SmtpPort", value)
				NotifyPropertyChanged("bdr_SmtpPort")
			End If
		End Set
	End Property

	''' <summary>
	''' Boolean setters write and notify only when the flag actually flips; setting True over True
	''' is ignored.
	''' </summary>
	Public Property bdr_SmtpSSL() As Boolean
		Get
			Return GetBooleanValue("bdr_SmtpSSL")
		End Get

		Set(ByVal value As Boolean)
			If GetBooleanValue("bdr_SmtpSSL") <> value Then
				SetBooleanValue("bdr_SmtpSSL", value)
				NotifyPropertyChanged("bdr_SmtpSSL")
			End If
		End Set
	End Property

	Public Property bdr_SmtpIgnoreCertificateErrors() As Boolean
		Get
			Return GetBooleanValue("bdr_SmtpIgnoreCertificateErrors")
		End Get

		Set(ByVal value As Boolean)
			If GetBooleanValue("bdr_SmtpIgnoreCertificateErrors") <> value Then
				SetBooleanValue("bdr_SmtpIgnoreCertificateErrors", value)
				NotifyPropertyChanged("bdr_SmtpIgnoreCertificateErrors")
			End If
		End Set
	End Property

	Public Property bdr_SmtpDomain() As String
		Get
			Return GetStringValue("bdr_SmtpDomain")
		End Get

		Set(ByVal value As String)
			If GetStringValue("bdr_SmtpDomain") <> value Then
				SetStringValue("bdr_SmtpDomain", value)
				NotifyPropertyChanged("bdr_SmtpDomain")
			End If
		End Set
	End Property

	Public Property bdr_SmtpUser() As String
		Get
			Return GetStringValue("bdr_SmtpUser")
		End Get

		Set(ByVal value As String)
			If GetStringValue("bdr_SmtpUser") <> value Then
				SetStringValue("bdr_SmtpUser", value)
				NotifyPropertyChanged("bdr_SmtpUser")
			End If
		End Set
	End Property

	Public Property bdr_SmtpPassword() As String
		Get
			Return GetStringValue("bdr_SmtpPassword")
		End Get

		Set(ByVal value As String)
			If GetStringValue("bdr_SmtpPassword") <> value Then
				SetStringValue("bdr_SmtpPassword", value)
				NotifyPropertyChanged("bdr_SmtpPassword")
			End If
		End Set
	End Property

    ''' <summary>
    ''' Held as a raw Integer with no range check; any value the caller assigns is stored as long as
    ''' it differs from the current one.
    ''' </summary>
    Public Property bdr_MailServerType() As Integer
        Get
            Return GetIntegerValue("bdr_MailServerType")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("bdr_MailServerType") <> value Then
                SetIntegerValue("bdr_MailServerType", value)
                NotifyPropertyChanged("bdr_MailServerType")
            End If
        End Set
    End Property

    Public Property bdr_MailApplicationId() As String
        Get
            Return GetStringValue("bdr_MailApplicationId")
        End Get
        Set(ByVal value As String)
            If GetStringValue("bdr_MailApplicationId") <> value Then
                SetStringValue("bdr_MailApplicationId", value)
                NotifyPropertyChanged("bdr_MailApplicationId")
            End If
        End Set
    End Property

    Public Property bdr_Fiscaalnr() As String
		Get
			Return GetStringValue("bdr_Fiscaalnr")
		End Get
		Set(ByVal value As String)
			If GetStringValue("bdr_Fiscaalnr") <> value Then
				SetStringValue("bdr_Fiscaalnr", value)
				NotifyPropertyChanged("bdr_Fiscaalnr")
			End If
		End Set
	End Property


	Public Property Uid() As Short
		Get
			Return GetShortValue("Uid")
		End Get
		Set(ByVal value As Short)
			If GetShortValue("Uid") <> value Then
				SetShortValue("Uid", value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property


	''' <summary>
	''' Date comparison with &lt;&gt; is exact to the tick, so a timestamp differing by any fraction
	''' of a second counts as a change and is written and announced.
	''' </summary>
	Public Property TmsUpdate() As Date
		Get
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set(ByVal value As Date)
			If GetDateTimeValue("TmsUpdate") <> value Then
				SetDateTimeValue("TmsUpdate", value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property


	Public Property TmsCreate() As Date
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set(ByVal value As Date)
			If GetDateTimeValue("TmsCreate") <> value Then
				SetDateTimeValue("TmsCreate", value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property


	''' <summary>
	''' bdr_PlanningMin and bdr_PlanningMax are set independently; neither setter checks its value
	''' against the other.
	''' </summary>
	Public Property bdr_PlanningMin() As Integer
		Get
			Return GetIntegerValue("bdr_PlanningMin")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_PlanningMin") <> value Then
				SetIntegerValue("bdr_PlanningMin", value)
				NotifyPropertyChanged("bdr_PlanningMin")
			End If
		End Set
	End Property


	Public Property bdr_PlanningMax() As Integer
		Get
			Return GetIntegerValue("bdr_PlanningMax")
		End Get
		Set(ByVal value As Integer)
			If GetIntegerValue("bdr_PlanningMax") <> value Then
				SetIntegerValue("bdr_PlanningMax", value)
				NotifyPropertyChanged("bdr_PlanningMax")
			End If
		End Set
	End Property


	''' <summary>
	''' Parameterless constructor for building an instance without a source row.
	''' </summary>
	Public Sub New()
	End Sub


	''' <summary>
	''' Used by every lookup above to wrap a fetched DataRow. The row goes to the base mapper, whose
	''' Get*Value and Set*Value calls the properties use by column name.
	''' </summary>
	Public Sub New(ByVal dr As DataRow)
		MyBase.New(dr)
	End Sub
End Class
