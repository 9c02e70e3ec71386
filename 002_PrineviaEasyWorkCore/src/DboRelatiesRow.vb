''' <summary>
''' Wraps one row of the Relaties table as a typed object on top of the QuickORM ExtDataRowMapper
''' base, which supplies the Get/Set helpers and NotifyPropertyChanged that every column property
''' uses. Shared factory methods send parameterized SELECT TOP queries through ExtSqlCommand, using
''' a connection string the caller supplies, and return Nothing when no row comes back. The Klantnr
''' and Leveranciernr lookups first read a relation number from RelKlanten or RelLeveranciers and
''' then delegate to GetRelatie. Overloads with a ByRef ExtDataSet also hand the loaded dataset back
''' to the caller. Column setters write and notify only when the new value differs from the stored
''' one.
''' </summary>
<Serializable()> _
Public Class DboRelatiesRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboRelatiesRow)

    ''' <summary>
    ''' Defaults to an empty string. None of the shared factory methods in this class assign it, so
    ''' a row they return carries "" here until a caller sets it.
    ''' </summary>
    Public Property ConnectionString As String = ""

    ''' <summary>
    ''' Gives callers the runtime Type of this row class without needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboRelatiesRow)
    End Function

    ''' <summary>
    ''' TOP (0) returns no data but still yields a DataTable with the Relaties column schema. NewRow
    ''' then builds a detached row with those columns and their defaults, so the mapper can read and
    ''' write columns before anything is stored. When the command yields no table, the method
    ''' returns Nothing instead of a row.
    ''' </summary>
    Public Shared Function GetEmptyRow(connectionString As String) As DboRelatiesRow
        Dim empty As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (0) * FROM Relaties", False, connectionString)
        Dim dt As DataTable = empty.GetDataTable()
        If dt Is Nothing Then
            Return Nothing
        End If
        Return New DboRelatiesRow(dt.NewRow)
    End Function

    Public Shared Function GetRelatie(connectionString As String, relatienr As Integer) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) * FROM Relaties WHERE (rel_InternRelatienr = @relatienr)", False, connectionString)
        sqlCmd.AddSqlParameter("relatienr", relatienr)
        Dim dr As DataRow = Nothing
        dr = sqlCmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        End If
        Return New DboRelatiesRow(dr)
    End Function

    ''' <summary>
    ''' Runs the same query but keeps the whole ExtDataSet and returns it through the ByRef
    ''' argument. The caller's variable is overwritten even when no relation matches, so it may come
    ''' back as Nothing or as a dataset whose first table has zero rows.
    ''' </summary>
    Public Shared Function GetRelatie(connectionString As String, relatienr As Integer, ByRef extDataset As Prinevia.QuickORM.ExtDataSet) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) * FROM Relaties WHERE (rel_InternRelatienr = @relatienr)", False, connectionString)
        sqlCmd.AddSqlParameter("relatienr", relatienr)
        extDataset = sqlCmd.GetExtDataSet
        ' Checks both that the dataset exists and that the first table holds a row before Rows(0)
        ' is indexed; either failure falls through to Return Nothing. Tables(0) itself is indexed
        ' without a check once the dataset is not Nothing.
        If Not (extDataset Is Nothing) AndAlso extDataset.Tables(0).Rows.Count > 0 Then
            Dim dr = extDataset.Tables(0).Rows(0)
            If dr IsNot Nothing Then
                Return New DboRelatiesRow(dr)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes two round trips. The first maps a customer number to kla_Relatienr in RelKlanten, and
    ''' the second loads that relation through GetRelatie. If no RelKlanten row matches, it returns
    ''' Nothing without querying Relaties.
    ''' </summary>
    Public Shared Function GetRelatieViaKlantnr(connectionString As String, klantnr As Integer) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) kla_Relatienr FROM RelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
        sqlCmd.AddSqlParameter("klantnr", klantnr)
        Dim dr As DataRow = Nothing
        dr = sqlCmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        End If
        ' The relation number goes through FixDBNullInt with 0 as its fallback argument and is
        ' then looked up in Relaties. If no relation has the resulting number, GetRelatie returns
        ' Nothing, so a dangling customer link also ends as Nothing.
        Return GetRelatie(connectionString, Prinevia.Generic.MainLib.FixDBNullInt(dr("kla_Relatienr"), 0))
    End Function

    ''' <summary>
    ''' Only the second query's dataset reaches the caller. The RelKlanten lookup result is
    ''' discarded. If that lookup finds no row, the method returns before extDataset is assigned, so
    ''' the caller's variable keeps whatever it held before the call.
    ''' </summary>
    Public Shared Function GetRelatieViaKlantnr(connectionString As String, klantnr As Integer, ByRef extDataset As Prinevia.QuickORM.ExtDataSet) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) kla_Relatienr FROM RelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
        sqlCmd.AddSqlParameter("klantnr", klantnr)
        Dim dr As DataRow = Nothing
        dr = sqlCmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        End If
        ' Forwards the caller's ByRef variable, so GetRelatie overwrites it with the Relaties
        ' dataset, including when that dataset has no matching row.
        Return GetRelatie(connectionString, Prinevia.Generic.MainLib.FixDBNullInt(dr("kla_Relatienr"), 0), extDataset)
    End Function

    ''' <summary>
    ''' Mirrors GetRelatieViaKlantnr for suppliers: it reads lev_Relatienr from RelLeveranciers by
    ''' lev_Leveranciernr, then loads the relation. No supplier row means Nothing, and a number with
    ''' no Relaties row also means Nothing.
    ''' </summary>
    Public Shared Function GetRelatieViaLeveranciernr(connectionString As String, leveranciernr As Integer) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) lev_Relatienr FROM RelLeveranciers WHERE (lev_Leveranciernr = @leveranciernr)", False, connectionString)
        sqlCmd.AddSqlParameter("leveranciernr", leveranciernr)
        Dim dr As DataRow = Nothing
        dr = sqlCmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        End If
        Return GetRelatie(connectionString, Prinevia.Generic.MainLib.FixDBNullInt(dr("lev_Relatienr"), 0))
    End Function

    ''' <summary>
    ''' Same ByRef behaviour as the customer overload. extDataset stays untouched when the supplier
    ''' lookup finds nothing, and is replaced by the Relaties dataset otherwise.
    ''' </summary>
    Public Shared Function GetRelatieViaLeveranciernr(connectionString As String, leveranciernr As Integer, ByRef extDataset As Prinevia.QuickORM.ExtDataSet) As DboRelatiesRow
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) lev_Relatienr FROM RelLeveranciers WHERE (lev_Leveranciernr = @leveranciernr)", False, connectionString)
        sqlCmd.AddSqlParameter("leveranciernr", leveranciernr)
        Dim dr As DataRow = Nothing
        dr = sqlCmd.GetFirstDataRow
        If dr Is Nothing Then
            Return Nothing
        End If
        Return GetRelatie(connectionString, Prinevia.Generic.MainLib.FixDBNullInt(dr("lev_Relatienr"), 0), extDataset)
    End Function

    ''' <summary>
    ''' Builds one display string, mobile number first and then landline. The " / " separator is
    ''' added only when both parts are non-empty. For example, mobile "A" with landline "B" gives "A
    ''' / B", landline only gives "B", and both empty gives "". Changing either number raises a
    ''' notification only for that column, never for this derived property.
    ''' </summary>
    Public ReadOnly Property Telefoonnummers As String
        Get
            Dim retVal As String = ""
            If Not String.IsNullOrEmpty(rel_Mobielnr) Then
                retVal = retVal & rel_Mobielnr
            End If
            If Not String.IsNullOrEmpty(rel_Telefoonnr) Then
                If Not String.IsNullOrEmpty(retVal) Then
                    retVal = retVal & " / "
                End If
                retVal = retVal & rel_Telefoonnr
            End If
            Return retVal
        End Get
    End Property

    ''' <summary>
    ''' Holds the key column that GetRelatie filters on. The setter reads the current value first so
    ''' that assigning the same number writes nothing and raises no PropertyChanged.
    ''' </summary>
    Public Property rel_InternRelatienr As Integer
        Get
            Return GetIntegerValue("rel_InternRelatienr")
        End Get
        Set(value As Integer)
            If (GetIntegerValue("rel_InternRelatienr") <> value) Then
                SetIntegerValue("rel_InternRelatienr", value)
                NotifyPropertyChanged("rel_InternRelatienr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' All string setters share this pattern. VB's string &lt;&gt; treats Nothing and "" as equal,
    ''' so switching between those two is not seen as a change and neither writes nor notifies.
    ''' </summary>
    Public Property rel_Naam As String
        Get
            Return GetStringValue("rel_Naam")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Naam") <> value) Then
                SetStringValue("rel_Naam", value)
                NotifyPropertyChanged("rel_Naam")
            End If
        End Set
    End Property

    Public Property rel_NaamVerkort As String
        Get
            Return GetStringValue("rel_NaamVerkort")
        End Get
        Set(value As String)
            If (GetStringValue("rel_NaamVerkort") <> value) Then
                SetStringValue("rel_NaamVerkort", value)
                NotifyPropertyChanged("rel_NaamVerkort")
            End If
        End Set
    End Property

    Public Property rel_Contactpers As String
        Get
            Return GetStringValue("rel_Contactpers")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Contactpers") <> value) Then
                SetStringValue("rel_Contactpers", value)
                NotifyPropertyChanged("rel_Contactpers")
            End If
        End Set
    End Property

    Public Property rel_Telefoonnr As String
        Get
            Return GetStringValue("rel_Telefoonnr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Telefoonnr") <> value) Then
                SetStringValue("rel_Telefoonnr", value)
                NotifyPropertyChanged("rel_Telefoonnr")
            End If
        End Set
    End Property

    Public Property rel_Faxnr As String
        Get
            Return GetStringValue("rel_Faxnr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Faxnr") <> value) Then
                SetStringValue("rel_Faxnr", value)
                NotifyPropertyChanged("rel_Faxnr")
            End If
        End Set
    End Property

    Public Property rel_Mobielnr As String
        Get
            Return GetStringValue("rel_Mobielnr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Mobielnr") <> value) Then
                SetStringValue("rel_Mobielnr", value)
                NotifyPropertyChanged("rel_Mobielnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trims the incoming value before comparing, so a padded copy of the stored text counts as no
    ''' change. A new value " abc " is stored as "abc". A whitespace-only value becomes "" and, by
    ''' the Nothing/"" equality, matches an empty stored value.
    ''' </summary>
    Public Property rel_EmailAdres As String
        Get
            Return GetStringValue("rel_EmailAdres")
        End Get
        Set(value As String)
            If Not String.IsNullOrEmpty(value) Then
                value = value.Trim
            End If
            If (GetStringValue("rel_EmailAdres") <> value) Then
                SetStringValue("rel_EmailAdres", value)
                NotifyPropertyChanged("rel_EmailAdres")
            End If
        End Set
    End Property

    Public Property rel_WebSite As String
        Get
            Return GetStringValue("rel_WebSite")
        End Get
        Set(value As String)
            If (GetStringValue("rel_WebSite") <> value) Then
                SetStringValue("rel_WebSite", value)
                NotifyPropertyChanged("rel_WebSite")
            End If
        End Set
    End Property

    Public Property rel_Mailcode1 As String
        Get
            Return GetStringValue("rel_Mailcode1")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Mailcode1") <> value) Then
                SetStringValue("rel_Mailcode1", value)
                NotifyPropertyChanged("rel_Mailcode1")
            End If
        End Set
    End Property

    Public Property rel_Mailcode2 As String
        Get
            Return GetStringValue("rel_Mailcode2")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Mailcode2") <> value) Then
                SetStringValue("rel_Mailcode2", value)
                NotifyPropertyChanged("rel_Mailcode2")
            End If
        End Set
    End Property

    Public Property rel_Mailcode3 As String
        Get
            Return GetStringValue("rel_Mailcode3")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Mailcode3") <> value) Then
                SetStringValue("rel_Mailcode3", value)
                NotifyPropertyChanged("rel_Mailcode3")
            End If
        End Set
    End Property

    Public Property rel_Kvknr As String
        Get
            Return GetStringValue("rel_Kvknr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Kvknr") <> value) Then
                SetStringValue("rel_Kvknr", value)
                NotifyPropertyChanged("rel_Kvknr")
            End If
        End Set
    End Property

    Public Property rel_KvkNaam As String
        Get
            Return GetStringValue("rel_KvkNaam")
        End Get
        Set(value As String)
            If (GetStringValue("rel_KvkNaam") <> value) Then
                SetStringValue("rel_KvkNaam", value)
                NotifyPropertyChanged("rel_KvkNaam")
            End If
        End Set
    End Property

    Public Property rel_KvkPlaats As String
        Get
            Return GetStringValue("rel_KvkPlaats")
        End Get
        Set(value As String)
            If (GetStringValue("rel_KvkPlaats") <> value) Then
                SetStringValue("rel_KvkPlaats", value)
                NotifyPropertyChanged("rel_KvkPlaats")
            End If
        End Set
    End Property

    Public Property rel_Btwnr As String
        Get
            Return GetStringValue("rel_Btwnr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Btwnr") <> value) Then
                SetStringValue("rel_Btwnr", value)
                NotifyPropertyChanged("rel_Btwnr")
            End If
        End Set
    End Property

    Public Property rel_BankRekeningnr As String
        Get
            Return GetStringValue("rel_BankRekeningnr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_BankRekeningnr") <> value) Then
                SetStringValue("rel_BankRekeningnr", value)
                NotifyPropertyChanged("rel_BankRekeningnr")
            End If
        End Set
    End Property

    Public Property rel_BankRekeningnr2 As String
        Get
            Return GetStringValue("rel_BankRekeningnr2")
        End Get
        Set(value As String)
            If (GetStringValue("rel_BankRekeningnr2") <> value) Then
                SetStringValue("rel_BankRekeningnr2", value)
                NotifyPropertyChanged("rel_BankRekeningnr2")
            End If
        End Set
    End Property

    Public Property rel_BankNaam As String
        Get
            Return GetStringValue("rel_BankNaam")
        End Get
        Set(value As String)
            If (GetStringValue("rel_BankNaam") <> value) Then
                SetStringValue("rel_BankNaam", value)
                NotifyPropertyChanged("rel_BankNaam")
            End If
        End Set
    End Property

    Public Property rel_BankPlaats As String
        Get
            Return GetStringValue("rel_BankPlaats")
        End Get
        Set(value As String)
            If (GetStringValue("rel_BankPlaats") <> value) Then
                SetStringValue("rel_BankPlaats", value)
                NotifyPropertyChanged("rel_BankPlaats")
            End If
        End Set
    End Property

    Public Property rel_Gironr As String
        Get
            Return GetStringValue("rel_Gironr")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Gironr") <> value) Then
                SetStringValue("rel_Gironr", value)
                NotifyPropertyChanged("rel_Gironr")
            End If
        End Set
    End Property

    Public Property rel_IBAN As String
        Get
            Return GetStringValue("rel_IBAN")
        End Get
        Set(value As String)
            If (GetStringValue("rel_IBAN") <> value) Then
                SetStringValue("rel_IBAN", value)
                NotifyPropertyChanged("rel_IBAN")
            End If
        End Set
    End Property

    Public Property rel_Swiftcode As String
        Get
            Return GetStringValue("rel_Swiftcode")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Swiftcode") <> value) Then
                SetStringValue("rel_Swiftcode", value)
                NotifyPropertyChanged("rel_Swiftcode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DateTime &lt;&gt; compares tick counts only and ignores DateTimeKind, so reassigning the
    ''' same instant with a different Kind writes nothing and raises no notification.
    ''' </summary>
    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            If (GetDateTimeValue("TmsCreate") <> value) Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the same compare-then-write pattern as TmsCreate. Nothing in this class sets it
    ''' automatically when other columns change.
    ''' </summary>
    Public Property TmsUpdate As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            If (GetDateTimeValue("TmsUpdate") <> value) Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Typed as Short, so values are limited to -32768..32767. A caller assigning a larger Integer
    ''' fails at the conversion, before this setter runs.
    ''' </summary>
    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(value As Short)
            If (GetShortValue("Uid") <> value) Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Property rel_VrijVeld1 As String
        Get
            Return GetStringValue("rel_VrijVeld1")
        End Get
        Set(value As String)
            If (GetStringValue("rel_VrijVeld1") <> value) Then
                SetStringValue("rel_VrijVeld1", value)
                NotifyPropertyChanged("rel_VrijVeld1")
            End If
        End Set
    End Property

    Public Property rel_VrijVeld2 As String
        Get
            Return GetStringValue("rel_VrijVeld2")
        End Get
        Set(value As String)
            If (GetStringValue("rel_VrijVeld2") <> value) Then
                SetStringValue("rel_VrijVeld2", value)
                NotifyPropertyChanged("rel_VrijVeld2")
            End If
        End Set
    End Property

    Public Property rel_Gebruikersnaam As String
        Get
            Return GetStringValue("rel_Gebruikersnaam")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Gebruikersnaam") <> value) Then
                SetStringValue("rel_Gebruikersnaam", value)
                NotifyPropertyChanged("rel_Gebruikersnaam")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is passed to SetStringValue exactly as given. Unlike rel_EmailAdres, no trimming
    ''' or other transformation happens in this setter.
    ''' </summary>
    Public Property rel_Wachtwoord As String
        Get
            Return GetStringValue("rel_Wachtwoord")
        End Get
        Set(value As String)
            If (GetStringValue("rel_Wachtwoord") <> value) Then
                SetStringValue("rel_Wachtwoord", value)
                NotifyPropertyChanged("rel_Wachtwoord")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Relies entirely on the base constructor. Unlike GetEmptyRow, it supplies no DataRow carrying
    ''' the Relaties schema from this class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Every factory method in this class builds its result through this constructor, handing the
    ''' DataRow it read or created to the base mapper.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
