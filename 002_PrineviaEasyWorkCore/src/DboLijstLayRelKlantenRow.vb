''' <summary>
''' Wraps one row of LijstLayRelKlanten in typed, change-notifying properties on top of the generic
''' ExtDataRowMapper base. GetKlant reads a row by klant number and falls back to GetEmptyRow, which
''' builds a blank row from the source's column schema, when nothing matches. GetKlantKort works
''' separately: it joins RelKlanten to Relaties through an IDbSession and returns a small
''' KlantInfoKort object, not a mapped row. Every property reads and writes one column by its string
''' name through the base's typed accessors. Setters compare first and write and call
''' NotifyPropertyChanged only on a real change. Column names from several prefixes (kla_, rel_,
''' klas_, klac_, clu_, adr_, adrf_, adra_, pr_) all live in the same row, so each name string must
''' match a column the query returns.
''' </summary>
<Serializable()>
Public Class DboLijstLayRelKlantenRow
  Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboLijstLayRelKlantenRow)

  ''' <summary>
  ''' Declared Overloads Shared, so it hides any inherited shared member with the same signature.
  ''' Code that holds only the base type can still get this concrete row type from it.
  ''' </summary>
  Public Overloads Shared Function EmptyType() As Type
    Return GetType(DboLijstLayRelKlantenRow)
  End Function

  ''' <summary>
  ''' Returns Object rather than the row type. GetKlant returns this value directly from a function
  ''' typed as DboLijstLayRelKlantenRow, so that path depends on an implicit narrowing conversion at
  ''' run time. The result is Nothing when no table could be fetched.
  ''' </summary>
  Public Overloads Shared Function GetEmptyRow(ByVal connectionString As String) As Object
    ' TOP (0) makes the server return no data rows but the full column schema. That is all that is
    ' needed to create a row with every column of the source.
    Dim dt = New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (0) * FROM LijstLayRelKlanten", False, connectionString).GetDataTable

    ' GetDataTable can hand back Nothing, and this method passes that on as Nothing. Callers of
    ' GetEmptyRow, including GetKlant, must therefore allow for a Nothing result.
    If Not dt Is Nothing Then
      ' NewRow creates a detached row that shares dt's schema but is not in dt.Rows. Its columns
      ' hold their defaults, or DBNull where no default is set, until a setter writes them.
      Return New DboLijstLayRelKlantenRow(dt.NewRow)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Returns the first row whose kla_Klantnr equals klantnr. TOP (1) has no ORDER BY, so if several
  ''' rows share the number, which one comes back is not fixed. A missing klant gives a blank schema
  ''' row instead of Nothing, but the result can still be Nothing when GetEmptyRow fails.
  ''' </summary>
  Public Shared Function GetKlant(ByVal connectionString As String, ByVal klantnr As Integer) As DboLijstLayRelKlantenRow
    ' The klant number is not concatenated into the SQL text. It reaches the query only through
    ' the @klantnr parameter added on the next line.
    Dim xsqlCmd = New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) * FROM LijstLayRelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
    xsqlCmd.AddSqlParameter("klantnr", klantnr)
    ' The check below treats a Nothing result here as "no matching row".
    Dim dr = xsqlCmd.GetFirstDataRow()

    ' On no match the caller gets an empty row whose kla_Klantnr is not set to the requested
    ' number. Testing the result for Nothing therefore does not tell a missing klant apart from a
    ' found one; checking the row's key column does.
    If dr Is Nothing Then
      Return GetEmptyRow(connectionString)
    End If

    ' The mapper wraps the fetched DataRow itself. Setters change values in that row, which stays
    ' part of the table GetFirstDataRow produced.
    Return New DboLijstLayRelKlantenRow(dr)
  End Function

  ''' <summary>
  ''' Opens a session only for this one lookup and hands it to the session-based overload. The Using
  ''' block disposes the session even though the Return runs inside it.
  ''' </summary>
  Public Shared Function GetKlantKort(connectionString As String, ByVal klantnr As Integer) As KlantInfoKort
    Using dbSession = New Common.Data.SqlSessionFactory(connectionString).OpenSession()
      Return GetKlantKort(dbSession, klantnr)
    End Using
  End Function

  ''' <summary>
  ''' Reads name and phone numbers for one klant with an inner join. A klant with no Relaties row
  ''' whose rel_InternRelatienr equals kla_Relatienr gives no result row, and the method returns
  ''' Nothing. Callers that already hold an open session use this overload directly, so no extra
  ''' session is opened.
  ''' </summary>
  Public Shared Function GetKlantKort(ByVal dbSession As Common.Data.IDbSession, ByVal klantnr As Integer) As KlantInfoKort
    ' ISNULL turns NULL columns into empty strings. Because of that, the String properties set
    ' below never receive DBNull.Value, which would not convert to String. @p0 is filled from the
    ' single value passed after the SQL in ExecuteReader.
    Const selectSql = "
      SELECT 
        ISNULL(rel_Naam, '') rel_Naam, 
        ISNULL(rel_Mobielnr, '') rel_Mobielnr, 
        ISNULL(rel_Telefoonnr, '') rel_Telefoonnr 
      FROM RelKlanten RK JOIN Relaties RL ON RL.rel_InternRelatienr = RK.kla_Relatienr WHERE RK.kla_Klantnr = @p0"

    ' The Using block closes the reader on both exits: the Return inside the If and the
    ' fall-through to Return Nothing.
    Using reader = dbSession.ExecuteReader(selectSql, klantnr)
      ' Only the first result row is read. If the join yields several Relaties rows for one klant,
      ' the rest are ignored.
      If reader.Read Then
        ' Klantnr is copied from the argument, not read back from the database. Each reader(...)
        ' value is an Object converted implicitly to String, which works because ISNULL guarantees
        ' a string value.
        Return New KlantInfoKort With
        {
          .Klantnr = klantnr,
          .Naam = reader("rel_Naam"),
          .Mobielnr = reader("rel_Mobielnr"),
          .Telefoonnr = reader("rel_Telefoonnr")
        }
      End If
    End Using

    ' Reached when the join produced no row, so a Nothing result means no matching klant with a
    ' linked Relaties row.
    Return Nothing
  End Function

  ''' <summary>
  ''' Plain holder for the four values GetKlantKort fills. It has no change notification and no link
  ''' to a DataRow, so changing its properties writes nothing back.
  ''' </summary>
  Public Class KlantInfoKort
    Public Property Klantnr As Integer
    Public Property Naam As String
    Public Property Mobielnr As String
    Public Property Telefoonnr As String
  End Class

  ''' <summary>
  ''' Every property below has this same shape. The getter reads the named column through a typed
  ''' base accessor; the setter reads the current value, and only when it differs writes the new one
  ''' and raises NotifyPropertyChanged. The same string is used for the column and for the
  ''' notification, so a renamed column must be changed in all three places at once.
  ''' </summary>
  Public Property kla_LaatsteBetaalDatum As Date

    Get
      Return GetDateTimeValue("kla_LaatsteBetaalDatum")
    End Get

    Set(ByVal value As Date)
      ' Comparing first means assigning the current value does nothing. There is no write and no
      ' PropertyChanged event, so bound views do not refresh needlessly.
      If GetDateTimeValue("kla_LaatsteBetaalDatum") <> value Then
        SetDateTimeValue("kla_LaatsteBetaalDatum", value)
        ' Raised only after the write, so a listener that reads the property back sees the new
        ' value.
        NotifyPropertyChanged("kla_LaatsteBetaalDatum")
      End If
    End Set

  End Property

  ''' <summary>
  ''' This is the column GetKlant filters on. Setting it changes only this row in memory; it does
  ''' not load another klant's data.
  ''' </summary>
  Public Property kla_Klantnr As Integer

    Get
      Return GetIntegerValue("kla_Klantnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_Klantnr") <> value Then
        SetIntegerValue("kla_Klantnr", value)
        NotifyPropertyChanged("kla_Klantnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' VB string comparison treats Nothing and "" as equal. So if the stored value is Nothing and ""
  ''' is assigned, or the other way round, no write happens and no event fires.
  ''' </summary>
  Public Property kla_KlantBeschrijving As String

    Get
      Return GetStringValue("kla_KlantBeschrijving")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_KlantBeschrijving") <> value Then
        SetStringValue("kla_KlantBeschrijving", value)
        NotifyPropertyChanged("kla_KlantBeschrijving")
      End If
    End Set

  End Property

  ''' <summary>
  ''' kla_Clusternr and clu_Clusternr are separate columns in this row. Setting one leaves the other
  ''' unchanged, so both must be set if they are meant to agree.
  ''' </summary>
  Public Property kla_Clusternr As Integer

    Get
      Return GetIntegerValue("kla_Clusternr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_Clusternr") <> value Then
        SetIntegerValue("kla_Clusternr", value)
        NotifyPropertyChanged("kla_Clusternr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' GetKlantKort joins on this column against rel_InternRelatienr. Changing it here does not
  ''' reload any of the rel_ values held in this row.
  ''' </summary>
  Public Property kla_Relatienr As Integer

    Get
      Return GetIntegerValue("kla_Relatienr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_Relatienr") <> value Then
        SetIntegerValue("kla_Relatienr", value)
        NotifyPropertyChanged("kla_Relatienr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean flags use GetBooleanValue and SetBooleanValue. For a plain assignment, the
  ''' compare-then-set logic is the same as for every other type.
  ''' </summary>
  Public Property kla_Verkoopblokkade As Boolean

    Get
      Return GetBooleanValue("kla_Verkoopblokkade")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_Verkoopblokkade") <> value Then
        SetBooleanValue("kla_Verkoopblokkade", value)
        NotifyPropertyChanged("kla_Verkoopblokkade")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Typed Int16. Passing an Integer such as 40000 through an implicit narrowing conversion throws
  ''' OverflowException before the setter runs, when VB's default overflow checking is on.
  ''' </summary>
  Public Property kla_Krediettermijn As Int16

    Get
      Return GetShortValue("kla_Krediettermijn")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("kla_Krediettermijn") <> value Then
        SetShortValue("kla_Krediettermijn", value)
        NotifyPropertyChanged("kla_Krediettermijn")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Decimal &lt;&gt; ignores scale, so 2.5 and 2.50 compare equal. Assigning 2.50 while 2.5 is
  ''' stored writes nothing, and the stored scale stays as it was.
  ''' </summary>
  Public Property kla_BetalingskortingPercentage As Decimal

    Get
      Return GetDecimalValue("kla_BetalingskortingPercentage")
    End Get

    Set(ByVal value As Decimal)
      If GetDecimalValue("kla_BetalingskortingPercentage") <> value Then
        SetDecimalValue("kla_BetalingskortingPercentage", value)
        NotifyPropertyChanged("kla_BetalingskortingPercentage")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Also Int16, with the same narrowing overflow case as kla_Krediettermijn when an Integer above
  ''' 32767 is assigned.
  ''' </summary>
  Public Property kla_BetalingskortingDagen As Int16

    Get
      Return GetShortValue("kla_BetalingskortingDagen")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("kla_BetalingskortingDagen") <> value Then
        SetShortValue("kla_BetalingskortingDagen", value)
        NotifyPropertyChanged("kla_BetalingskortingDagen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Decimal like kla_BetalingskortingPercentage, so values that differ only in trailing zeros do
  ''' not count as a change.
  ''' </summary>
  Public Property kla_KredietBeperkingPercentage As Decimal

    Get
      Return GetDecimalValue("kla_KredietBeperkingPercentage")
    End Get

    Set(ByVal value As Decimal)
      If GetDecimalValue("kla_KredietBeperkingPercentage") <> value Then
        SetDecimalValue("kla_KredietBeperkingPercentage", value)
        NotifyPropertyChanged("kla_KredietBeperkingPercentage")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 day count; values outside -32768 to 32767 cannot be stored through this property.
  ''' </summary>
  Public Property kla_KredietBeperkingDagen As Int16

    Get
      Return GetShortValue("kla_KredietBeperkingDagen")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("kla_KredietBeperkingDagen") <> value Then
        SetShortValue("kla_KredietBeperkingDagen", value)
        NotifyPropertyChanged("kla_KredietBeperkingDagen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String code column. The property does no length or format check; whatever string is assigned
  ''' is passed to SetStringValue unchanged.
  ''' </summary>
  Public Property kla_ValutaIsocode As String

    Get
      Return GetStringValue("kla_ValutaIsocode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_ValutaIsocode") <> value Then
        SetStringValue("kla_ValutaIsocode", value)
        NotifyPropertyChanged("kla_ValutaIsocode")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 column read through GetShortValue. The property adds no mapping to named values, so
  ''' callers work with the raw number.
  ''' </summary>
  Public Property kla_KlantSoort As Int16

    Get
      Return GetShortValue("kla_KlantSoort")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("kla_KlantSoort") <> value Then
        SetShortValue("kla_KlantSoort", value)
        NotifyPropertyChanged("kla_KlantSoort")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column, compared and stored as Integer.
  ''' </summary>
  Public Property kla_KlantCategorie As Integer

    Get
      Return GetIntegerValue("kla_KlantCategorie")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_KlantCategorie") <> value Then
        SetIntegerValue("kla_KlantCategorie", value)
        NotifyPropertyChanged("kla_KlantCategorie")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 column, read and written through the short accessors like the other Int16 properties.
  ''' </summary>
  Public Property kla_Kortingscode As Int16

    Get
      Return GetShortValue("kla_Kortingscode")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("kla_Kortingscode") <> value Then
        SetShortValue("kla_Kortingscode", value)
        NotifyPropertyChanged("kla_Kortingscode")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column. A row made by GetEmptyRow holds its column default here until it is set,
  ''' because NewRow does not fill values from any existing klant.
  ''' </summary>
  Public Property kla_Actief As Boolean

    Get
      Return GetBooleanValue("kla_Actief")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_Actief") <> value Then
        SetBooleanValue("kla_Actief", value)
        NotifyPropertyChanged("kla_Actief")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column with the usual compare-then-set rule.
  ''' </summary>
  Public Property kla_Verzamelfaktuurtoegestaan As Boolean

    Get
      Return GetBooleanValue("kla_Verzamelfaktuurtoegestaan")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_Verzamelfaktuurtoegestaan") <> value Then
        SetBooleanValue("kla_Verzamelfaktuurtoegestaan", value)
        NotifyPropertyChanged("kla_Verzamelfaktuurtoegestaan")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column that pairs with pr_Omschrijvingfaktuurlay further down. Changing this number
  ''' does not refresh that description column.
  ''' </summary>
  Public Property kla_Defaultfaktuurlayout As Integer

    Get
      Return GetIntegerValue("kla_Defaultfaktuurlayout")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_Defaultfaktuurlayout") <> value Then
        SetIntegerValue("kla_Defaultfaktuurlayout", value)
        NotifyPropertyChanged("kla_Defaultfaktuurlayout")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column that pairs with pr_Omschrijvingpakbonlay. As with the factuur layout, the
  ''' description is not updated when this changes.
  ''' </summary>
  Public Property kla_Defaultpakbonlayout As Integer

    Get
      Return GetIntegerValue("kla_Defaultpakbonlayout")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_Defaultpakbonlayout") <> value Then
        SetIntegerValue("kla_Defaultpakbonlayout", value)
        NotifyPropertyChanged("kla_Defaultpakbonlayout")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Free-text string column; it follows the Nothing-equals-"" comparison noted at
  ''' kla_KlantBeschrijving.
  ''' </summary>
  Public Property kla_Kladblok As String

    Get
      Return GetStringValue("kla_Kladblok")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_Kladblok") <> value Then
        SetStringValue("kla_Kladblok", value)
        NotifyPropertyChanged("kla_Kladblok")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column, separate from the kla_HFS flag. Setting one does not change the other.
  ''' </summary>
  Public Property kla_HFSVastPasnr As Integer

    Get
      Return GetIntegerValue("kla_HFSVastPasnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_HFSVastPasnr") <> value Then
        SetIntegerValue("kla_HFSVastPasnr", value)
        NotifyPropertyChanged("kla_HFSVastPasnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' First of the rel_ columns that come with the klant in the same row. Setting them changes only
  ''' this row's values; this class contains no code that writes them back to a Relaties table.
  ''' </summary>
  Public Property rel_Naam As String

    Get
      Return GetStringValue("rel_Naam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Naam") <> value Then
        SetStringValue("rel_Naam", value)
        NotifyPropertyChanged("rel_Naam")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column, handled exactly like the other rel_ strings.
  ''' </summary>
  Public Property rel_Contactpers As String

    Get
      Return GetStringValue("rel_Contactpers")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Contactpers") <> value Then
        SetStringValue("rel_Contactpers", value)
        NotifyPropertyChanged("rel_Contactpers")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Same column name that GetKlantKort reads, but filled from this row's query rather than from
  ''' that join.
  ''' </summary>
  Public Property rel_Telefoonnr As String

    Get
      Return GetStringValue("rel_Telefoonnr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Telefoonnr") <> value Then
        SetStringValue("rel_Telefoonnr", value)
        NotifyPropertyChanged("rel_Telefoonnr")
      End If
    End Set

  End Property

  Public Property rel_Faxnr As String

    Get
      Return GetStringValue("rel_Faxnr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Faxnr") <> value Then
        SetStringValue("rel_Faxnr", value)
        NotifyPropertyChanged("rel_Faxnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Also read by GetKlantKort, where NULL becomes ""; here the value comes from whatever the row
  ''' holds.
  ''' </summary>
  Public Property rel_Mobielnr As String

    Get
      Return GetStringValue("rel_Mobielnr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Mobielnr") <> value Then
        SetStringValue("rel_Mobielnr", value)
        NotifyPropertyChanged("rel_Mobielnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Stored as given, with no format validation in this property.
  ''' </summary>
  Public Property rel_EmailAdres As String

    Get
      Return GetStringValue("rel_EmailAdres")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_EmailAdres") <> value Then
        SetStringValue("rel_EmailAdres", value)
        NotifyPropertyChanged("rel_EmailAdres")
      End If
    End Set

  End Property

  Public Property rel_WebSite As String

    Get
      Return GetStringValue("rel_WebSite")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_WebSite") <> value Then
        SetStringValue("rel_WebSite", value)
        NotifyPropertyChanged("rel_WebSite")
      End If
    End Set

  End Property

  ''' <summary>
  ''' rel_Mailcode1 to rel_Mailcode3 are three independent columns, each with its own compare, write
  ''' and notification.
  ''' </summary>
  Public Property rel_Mailcode1 As String

    Get
      Return GetStringValue("rel_Mailcode1")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Mailcode1") <> value Then
        SetStringValue("rel_Mailcode1", value)
        NotifyPropertyChanged("rel_Mailcode1")
      End If
    End Set

  End Property

  Public Property rel_Mailcode2 As String

    Get
      Return GetStringValue("rel_Mailcode2")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Mailcode2") <> value Then
        SetStringValue("rel_Mailcode2", value)
        NotifyPropertyChanged("rel_Mailcode2")
      End If
    End Set

  End Property

  Public Property rel_Mailcode3 As String

    Get
      Return GetStringValue("rel_Mailcode3")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Mailcode3") <> value Then
        SetStringValue("rel_Mailcode3", value)
        NotifyPropertyChanged("rel_Mailcode3")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column with no validation; it is stored exactly as assigned.
  ''' </summary>
  Public Property rel_Kvknr As String

    Get
      Return GetStringValue("rel_Kvknr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Kvknr") <> value Then
        SetStringValue("rel_Kvknr", value)
        NotifyPropertyChanged("rel_Kvknr")
      End If
    End Set

  End Property

  Public Property rel_KvkNaam As String

    Get
      Return GetStringValue("rel_KvkNaam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_KvkNaam") <> value Then
        SetStringValue("rel_KvkNaam", value)
        NotifyPropertyChanged("rel_KvkNaam")
      End If
    End Set

  End Property

  Public Property rel_KvkPlaats As String

    Get
      Return GetStringValue("rel_KvkPlaats")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_KvkPlaats") <> value Then
        SetStringValue("rel_KvkPlaats", value)
        NotifyPropertyChanged("rel_KvkPlaats")
      End If
    End Set

  End Property

  Public Property rel_Btwnr As String

    Get
      Return GetStringValue("rel_Btwnr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Btwnr") <> value Then
        SetStringValue("rel_Btwnr", value)
        NotifyPropertyChanged("rel_Btwnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column, separate from rel_IBAN and rel_Swiftcode further down. Changing one does not
  ''' touch the others.
  ''' </summary>
  Public Property rel_BankRekeningnr As String

    Get
      Return GetStringValue("rel_BankRekeningnr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_BankRekeningnr") <> value Then
        SetStringValue("rel_BankRekeningnr", value)
        NotifyPropertyChanged("rel_BankRekeningnr")
      End If
    End Set

  End Property

  Public Property rel_BankNaam As String

    Get
      Return GetStringValue("rel_BankNaam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_BankNaam") <> value Then
        SetStringValue("rel_BankNaam", value)
        NotifyPropertyChanged("rel_BankNaam")
      End If
    End Set

  End Property

  Public Property rel_BankPlaats As String

    Get
      Return GetStringValue("rel_BankPlaats")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_BankPlaats") <> value Then
        SetStringValue("rel_BankPlaats", value)
        NotifyPropertyChanged("rel_BankPlaats")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Last of the rel_ bank-related strings in this block; same compare-then-set rule.
  ''' </summary>
  Public Property rel_Gironr As String

    Get
      Return GetStringValue("rel_Gironr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Gironr") <> value Then
        SetStringValue("rel_Gironr", value)
        NotifyPropertyChanged("rel_Gironr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' klas_ columns are their own prefix group in the row, distinct from klac_. Changing one group
  ''' does not affect the other.
  ''' </summary>
  Public Property klas_Omschrijving As String

    Get
      Return GetStringValue("klas_Omschrijving")
    End Get

    Set(ByVal value As String)
      If GetStringValue("klas_Omschrijving") <> value Then
        SetStringValue("klas_Omschrijving", value)
        NotifyPropertyChanged("klas_Omschrijving")
      End If
    End Set

  End Property

  ''' <summary>
  ''' klac_ counterpart of klas_Omschrijving, stored in its own column.
  ''' </summary>
  Public Property klac_Omschrijving As String

    Get
      Return GetStringValue("klac_Omschrijving")
    End Get

    Set(ByVal value As String)
      If GetStringValue("klac_Omschrijving") <> value Then
        SetStringValue("klac_Omschrijving", value)
        NotifyPropertyChanged("klac_Omschrijving")
      End If
    End Set

  End Property

  ''' <summary>
  ''' clu_ group. This number and clu_ClusterNaam are set independently, with no lookup between them
  ''' in this class.
  ''' </summary>
  Public Property clu_Clusternr As Integer

    Get
      Return GetIntegerValue("clu_Clusternr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("clu_Clusternr") <> value Then
        SetIntegerValue("clu_Clusternr", value)
        NotifyPropertyChanged("clu_Clusternr")
      End If
    End Set

  End Property

  Public Property clu_ClusterNaam As String

    Get
      Return GetStringValue("clu_ClusterNaam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("clu_ClusterNaam") <> value Then
        SetStringValue("clu_ClusterNaam", value)
        NotifyPropertyChanged("clu_ClusterNaam")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Start of the adr_ address group. The adrf_ and adra_ groups below have the same fields under
  ''' their own prefixes, and writing one group never copies values into another.
  ''' </summary>
  Public Property adr_InternAdresnr As Integer

    Get
      Return GetIntegerValue("adr_InternAdresnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("adr_InternAdresnr") <> value Then
        SetIntegerValue("adr_InternAdresnr", value)
        NotifyPropertyChanged("adr_InternAdresnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 column within the address group; the same shape appears as adrf_SoortAdres and
  ''' adra_SoortAdres.
  ''' </summary>
  Public Property adr_SoortAdres As Int16

    Get
      Return GetShortValue("adr_SoortAdres")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("adr_SoortAdres") <> value Then
        SetShortValue("adr_SoortAdres", value)
        NotifyPropertyChanged("adr_SoortAdres")
      End If
    End Set

  End Property

  Public Property adr_Naam As String

    Get
      Return GetStringValue("adr_Naam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Naam") <> value Then
        SetStringValue("adr_Naam", value)
        NotifyPropertyChanged("adr_Naam")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adr_Adres and adr_Nr are separate columns. adr_Straat_nr, further down, is a third column that
  ''' this class does not derive from these two.
  ''' </summary>
  Public Property adr_Adres As String

    Get
      Return GetStringValue("adr_Adres")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Adres") <> value Then
        SetStringValue("adr_Adres", value)
        NotifyPropertyChanged("adr_Adres")
      End If
    End Set

  End Property

  Public Property adr_Nr As String

    Get
      Return GetStringValue("adr_Nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Nr") <> value Then
        SetStringValue("adr_Nr", value)
        NotifyPropertyChanged("adr_Nr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adr_Postcode and adr_Plaats are stored separately. adr_PC_Woonpl is not recomputed when either
  ''' one changes.
  ''' </summary>
  Public Property adr_Postcode As String

    Get
      Return GetStringValue("adr_Postcode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Postcode") <> value Then
        SetStringValue("adr_Postcode", value)
        NotifyPropertyChanged("adr_Postcode")
      End If
    End Set

  End Property

  Public Property adr_Plaats As String

    Get
      Return GetStringValue("adr_Plaats")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Plaats") <> value Then
        SetStringValue("adr_Plaats", value)
        NotifyPropertyChanged("adr_Plaats")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Last field of the adr_ group. The adrf_ group repeats the same fields.
  ''' </summary>
  Public Property adr_Land As String

    Get
      Return GetStringValue("adr_Land")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Land") <> value Then
        SetStringValue("adr_Land", value)
        NotifyPropertyChanged("adr_Land")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adrf_ group: same field layout as adr_ but stored in its own columns, so it can hold different
  ''' values.
  ''' </summary>
  Public Property adrf_InternAdresnr As Integer

    Get
      Return GetIntegerValue("adrf_InternAdresnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("adrf_InternAdresnr") <> value Then
        SetIntegerValue("adrf_InternAdresnr", value)
        NotifyPropertyChanged("adrf_InternAdresnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 column within the adrf_ group.
  ''' </summary>
  Public Property adrf_SoortAdres As Int16

    Get
      Return GetShortValue("adrf_SoortAdres")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("adrf_SoortAdres") <> value Then
        SetShortValue("adrf_SoortAdres", value)
        NotifyPropertyChanged("adrf_SoortAdres")
      End If
    End Set

  End Property

  Public Property adrf_Naam As String

    Get
      Return GetStringValue("adrf_Naam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Naam") <> value Then
        SetStringValue("adrf_Naam", value)
        NotifyPropertyChanged("adrf_Naam")
      End If
    End Set

  End Property

  Public Property adrf_Adres As String

    Get
      Return GetStringValue("adrf_Adres")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Adres") <> value Then
        SetStringValue("adrf_Adres", value)
        NotifyPropertyChanged("adrf_Adres")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Mirrors adr_Nr for the adrf_ group.
  ''' </summary>
  Public Property adrf_Nr As String

    Get
      Return GetStringValue("adrf_Nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Nr") <> value Then
        SetStringValue("adrf_Nr", value)
        NotifyPropertyChanged("adrf_Nr")
      End If
    End Set

  End Property

  Public Property adrf_Postcode As String

    Get
      Return GetStringValue("adrf_Postcode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Postcode") <> value Then
        SetStringValue("adrf_Postcode", value)
        NotifyPropertyChanged("adrf_Postcode")
      End If
    End Set

  End Property

  Public Property adrf_Plaats As String

    Get
      Return GetStringValue("adrf_Plaats")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Plaats") <> value Then
        SetStringValue("adrf_Plaats", value)
        NotifyPropertyChanged("adrf_Plaats")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Last field of the adrf_ group.
  ''' </summary>
  Public Property adrf_Land As String

    Get
      Return GetStringValue("adrf_Land")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Land") <> value Then
        SetStringValue("adrf_Land", value)
        NotifyPropertyChanged("adrf_Land")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adra_ group: a third independent copy of the address fields in its own columns.
  ''' </summary>
  Public Property adra_InternAdresnr As Integer

    Get
      Return GetIntegerValue("adra_InternAdresnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("adra_InternAdresnr") <> value Then
        SetIntegerValue("adra_InternAdresnr", value)
        NotifyPropertyChanged("adra_InternAdresnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Int16 column within the adra_ group.
  ''' </summary>
  Public Property adra_SoortAdres As Int16

    Get
      Return GetShortValue("adra_SoortAdres")
    End Get

    Set(ByVal value As Int16)
      If GetShortValue("adra_SoortAdres") <> value Then
        SetShortValue("adra_SoortAdres", value)
        NotifyPropertyChanged("adra_SoortAdres")
      End If
    End Set

  End Property

  Public Property adra_Naam As String

    Get
      Return GetStringValue("adra_Naam")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Naam") <> value Then
        SetStringValue("adra_Naam", value)
        NotifyPropertyChanged("adra_Naam")
      End If
    End Set

  End Property

  Public Property adra_Adres As String

    Get
      Return GetStringValue("adra_Adres")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Adres") <> value Then
        SetStringValue("adra_Adres", value)
        NotifyPropertyChanged("adra_Adres")
      End If
    End Set

  End Property

  Public Property adra_Nr As String

    Get
      Return GetStringValue("adra_Nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Nr") <> value Then
        SetStringValue("adra_Nr", value)
        NotifyPropertyChanged("adra_Nr")
      End If
    End Set

  End Property

  Public Property adra_Postcode As String

    Get
      Return GetStringValue("adra_Postcode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Postcode") <> value Then
        SetStringValue("adra_Postcode", value)
        NotifyPropertyChanged("adra_Postcode")
      End If
    End Set

  End Property

  Public Property adra_Plaats As String

    Get
      Return GetStringValue("adra_Plaats")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Plaats") <> value Then
        SetStringValue("adra_Plaats", value)
        NotifyPropertyChanged("adra_Plaats")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Last field of the adra_ group.
  ''' </summary>
  Public Property adra_Land As String

    Get
      Return GetStringValue("adra_Land")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Land") <> value Then
        SetStringValue("adra_Land", value)
        NotifyPropertyChanged("adra_Land")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column with the standard compare-then-set handling.
  ''' </summary>
  Public Property kla_BTWBerekenen As Boolean

    Get
      Return GetBooleanValue("kla_BTWBerekenen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_BTWBerekenen") <> value Then
        SetBooleanValue("kla_BTWBerekenen", value)
        NotifyPropertyChanged("kla_BTWBerekenen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Description column tied to kla_Defaultfaktuurlayout. This class sets the two independently, so
  ''' they can fall out of step after an edit.
  ''' </summary>
  Public Property pr_Omschrijvingfaktuurlay As String

    Get
      Return GetStringValue("pr_Omschrijvingfaktuurlay")
    End Get

    Set(ByVal value As String)
      If GetStringValue("pr_Omschrijvingfaktuurlay") <> value Then
        SetStringValue("pr_Omschrijvingfaktuurlay", value)
        NotifyPropertyChanged("pr_Omschrijvingfaktuurlay")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Description column tied to kla_Defaultpakbonlayout, with the same independence as the factuur
  ''' pair.
  ''' </summary>
  Public Property pr_Omschrijvingpakbonlay As String

    Get
      Return GetStringValue("pr_Omschrijvingpakbonlay")
    End Get

    Set(ByVal value As String)
      If GetStringValue("pr_Omschrijvingpakbonlay") <> value Then
        SetStringValue("pr_Omschrijvingpakbonlay", value)
        NotifyPropertyChanged("pr_Omschrijvingpakbonlay")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Its own column, not computed from adr_Postcode and adr_Plaats. Changing those leaves this
  ''' value as it was.
  ''' </summary>
  Public Property adr_PC_Woonpl As String

    Get
      Return GetStringValue("adr_PC_Woonpl")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_PC_Woonpl") <> value Then
        SetStringValue("adr_PC_Woonpl", value)
        NotifyPropertyChanged("adr_PC_Woonpl")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Its own column, not rebuilt from adr_Adres and adr_Nr when they change.
  ''' </summary>
  Public Property adr_Straat_nr As String

    Get
      Return GetStringValue("adr_Straat_nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adr_Straat_nr") <> value Then
        SetStringValue("adr_Straat_nr", value)
        NotifyPropertyChanged("adr_Straat_nr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adrf_ counterpart of adr_PC_Woonpl, also stored rather than computed.
  ''' </summary>
  Public Property adrf_PC_Woonpl As String

    Get
      Return GetStringValue("adrf_PC_Woonpl")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_PC_Woonpl") <> value Then
        SetStringValue("adrf_PC_Woonpl", value)
        NotifyPropertyChanged("adrf_PC_Woonpl")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adrf_ counterpart of adr_Straat_nr.
  ''' </summary>
  Public Property adrf_Straat_nr As String

    Get
      Return GetStringValue("adrf_Straat_nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adrf_Straat_nr") <> value Then
        SetStringValue("adrf_Straat_nr", value)
        NotifyPropertyChanged("adrf_Straat_nr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adra_ counterpart of adr_PC_Woonpl.
  ''' </summary>
  Public Property adra_PC_Woonpl As String

    Get
      Return GetStringValue("adra_PC_Woonpl")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_PC_Woonpl") <> value Then
        SetStringValue("adra_PC_Woonpl", value)
        NotifyPropertyChanged("adra_PC_Woonpl")
      End If
    End Set

  End Property

  ''' <summary>
  ''' adra_ counterpart of adr_Straat_nr, the last combined-address column.
  ''' </summary>
  Public Property adra_Straat_nr As String

    Get
      Return GetStringValue("adra_Straat_nr")
    End Get

    Set(ByVal value As String)
      If GetStringValue("adra_Straat_nr") <> value Then
        SetStringValue("adra_Straat_nr", value)
        NotifyPropertyChanged("adra_Straat_nr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column; the other backorder flags below are separate columns set independently.
  ''' </summary>
  Public Property kla_BackorderMogelijk As Boolean

    Get
      Return GetBooleanValue("kla_BackorderMogelijk")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_BackorderMogelijk") <> value Then
        SetBooleanValue("kla_BackorderMogelijk", value)
        NotifyPropertyChanged("kla_BackorderMogelijk")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column with the standard handling.
  ''' </summary>
  Public Property kla_MGKlantID As Integer

    Get
      Return GetIntegerValue("kla_MGKlantID")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_MGKlantID") <> value Then
        SetIntegerValue("kla_MGKlantID", value)
        NotifyPropertyChanged("kla_MGKlantID")
      End If
    End Set

  End Property

  Public Property kla_BackorderBijDirecteBestelling As Boolean

    Get
      Return GetBooleanValue("kla_BackorderBijDirecteBestelling")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_BackorderBijDirecteBestelling") <> value Then
        SetBooleanValue("kla_BackorderBijDirecteBestelling", value)
        NotifyPropertyChanged("kla_BackorderBijDirecteBestelling")
      End If
    End Set

  End Property

  ''' <summary>
  ''' klas_ text column, separate from klac_VrijeTekst.
  ''' </summary>
  Public Property klas_VrijeTekst As String

    Get
      Return GetStringValue("klas_VrijeTekst")
    End Get

    Set(ByVal value As String)
      If GetStringValue("klas_VrijeTekst") <> value Then
        SetStringValue("klas_VrijeTekst", value)
        NotifyPropertyChanged("klas_VrijeTekst")
      End If
    End Set

  End Property

  ''' <summary>
  ''' klac_ text column, separate from klas_VrijeTekst.
  ''' </summary>
  Public Property klac_VrijeTekst As String

    Get
      Return GetStringValue("klac_VrijeTekst")
    End Get

    Set(ByVal value As String)
      If GetStringValue("klac_VrijeTekst") <> value Then
        SetStringValue("klac_VrijeTekst", value)
        NotifyPropertyChanged("klac_VrijeTekst")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column, set independently of rel_IBAN and rel_BankRekeningnr.
  ''' </summary>
  Public Property rel_Swiftcode As String

    Get
      Return GetStringValue("rel_Swiftcode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_Swiftcode") <> value Then
        SetStringValue("rel_Swiftcode", value)
        NotifyPropertyChanged("rel_Swiftcode")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column stored exactly as given, without format checks.
  ''' </summary>
  Public Property rel_IBAN As String

    Get
      Return GetStringValue("rel_IBAN")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_IBAN") <> value Then
        SetStringValue("rel_IBAN", value)
        NotifyPropertyChanged("rel_IBAN")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column; it is not linked in code to kla_HFSVastPasnr.
  ''' </summary>
  Public Property kla_HFS As Boolean

    Get
      Return GetBooleanValue("kla_HFS")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_HFS") <> value Then
        SetBooleanValue("kla_HFS", value)
        NotifyPropertyChanged("kla_HFS")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column with the standard handling.
  ''' </summary>
  Public Property kla_Route As String

    Get
      Return GetStringValue("kla_Route")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_Route") <> value Then
        SetStringValue("kla_Route", value)
        NotifyPropertyChanged("kla_Route")
      End If
    End Set

  End Property

  Public Property kla_Bezorgen As Boolean

    Get
      Return GetBooleanValue("kla_Bezorgen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_Bezorgen") <> value Then
        SetBooleanValue("kla_Bezorgen", value)
        NotifyPropertyChanged("kla_Bezorgen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column, independent of kla_Bezorgen and kla_Route.
  ''' </summary>
  Public Property kla_ViaEasyRoute As Boolean

    Get
      Return GetBooleanValue("kla_ViaEasyRoute")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_ViaEasyRoute") <> value Then
        SetBooleanValue("kla_ViaEasyRoute", value)
        NotifyPropertyChanged("kla_ViaEasyRoute")
      End If
    End Set

  End Property

  Public Property kla_Bedrijvenpas As String

    Get
      Return GetStringValue("kla_Bedrijvenpas")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_Bedrijvenpas") <> value Then
        SetStringValue("kla_Bedrijvenpas", value)
        NotifyPropertyChanged("kla_Bedrijvenpas")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Decimal column. The related kla_KredietLimietBlokkade flag is a separate column, and this
  ''' class does not compare the limit against anything.
  ''' </summary>
  Public Property kla_KredietLimiet As Decimal

    Get
      Return GetDecimalValue("kla_KredietLimiet")
    End Get

    Set(ByVal value As Decimal)
      If GetDecimalValue("kla_KredietLimiet") <> value Then
        SetDecimalValue("kla_KredietLimiet", value)
        NotifyPropertyChanged("kla_KredietLimiet")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Separate column from rel_Naam; this class does not shorten rel_Naam to produce it.
  ''' </summary>
  Public Property rel_NaamVerkort As String

    Get
      Return GetStringValue("rel_NaamVerkort")
    End Get

    Set(ByVal value As String)
      If GetStringValue("rel_NaamVerkort") <> value Then
        SetStringValue("rel_NaamVerkort", value)
        NotifyPropertyChanged("rel_NaamVerkort")
      End If
    End Set

  End Property

  Public Property kla_Barcode As String

    Get
      Return GetStringValue("kla_Barcode")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_Barcode") <> value Then
        SetStringValue("kla_Barcode", value)
        NotifyPropertyChanged("kla_Barcode")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Decimal column, so changes of scale alone (1.0 to 1.00) do not count as a change.
  ''' </summary>
  Public Property kla_IncassokortingPercentage As Decimal

    Get
      Return GetDecimalValue("kla_IncassokortingPercentage")
    End Get

    Set(ByVal value As Decimal)
      If GetDecimalValue("kla_IncassokortingPercentage") <> value Then
        SetDecimalValue("kla_IncassokortingPercentage", value)
        NotifyPropertyChanged("kla_IncassokortingPercentage")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Backorder flag; set independently of kla_BackorderMogelijk and kla_BackorderHistPrijs.
  ''' </summary>
  Public Property kla_BackorderVerzamelen As Boolean

    Get
      Return GetBooleanValue("kla_BackorderVerzamelen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_BackorderVerzamelen") <> value Then
        SetBooleanValue("kla_BackorderVerzamelen", value)
        NotifyPropertyChanged("kla_BackorderVerzamelen")
      End If
    End Set

  End Property

  Public Property kla_BackorderHistPrijs As Boolean

    Get
      Return GetBooleanValue("kla_BackorderHistPrijs")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_BackorderHistPrijs") <> value Then
        SetBooleanValue("kla_BackorderHistPrijs", value)
        NotifyPropertyChanged("kla_BackorderHistPrijs")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column stored exactly as assigned.
  ''' </summary>
  Public Property kla_WebshopInlog As String

    Get
      Return GetStringValue("kla_WebshopInlog")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_WebshopInlog") <> value Then
        SetStringValue("kla_WebshopInlog", value)
        NotifyPropertyChanged("kla_WebshopInlog")
      End If
    End Set

  End Property

  Public Property kla_VastePakBonTekst As String

    Get
      Return GetStringValue("kla_VastePakBonTekst")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_VastePakBonTekst") <> value Then
        SetStringValue("kla_VastePakBonTekst", value)
        NotifyPropertyChanged("kla_VastePakBonTekst")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column, separate from kla_Krediettermijn and kla_KredietLimietBlokkade.
  ''' </summary>
  Public Property kla_KrediettermijnBlokkade As Boolean

    Get
      Return GetBooleanValue("kla_KrediettermijnBlokkade")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_KrediettermijnBlokkade") <> value Then
        SetBooleanValue("kla_KrediettermijnBlokkade", value)
        NotifyPropertyChanged("kla_KrediettermijnBlokkade")
      End If
    End Set

  End Property

  Public Property kla_OrderMemo As String

    Get
      Return GetStringValue("kla_OrderMemo")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_OrderMemo") <> value Then
        SetStringValue("kla_OrderMemo", value)
        NotifyPropertyChanged("kla_OrderMemo")
      End If
    End Set

  End Property

  ''' <summary>
  ''' The cost flags in this block are independent Boolean columns: retour, administratie and order
  ''' costs.
  ''' </summary>
  Public Property kla_RetourKostenBerekenen As Boolean

    Get
      Return GetBooleanValue("kla_RetourKostenBerekenen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_RetourKostenBerekenen") <> value Then
        SetBooleanValue("kla_RetourKostenBerekenen", value)
        NotifyPropertyChanged("kla_RetourKostenBerekenen")
      End If
    End Set

  End Property

  Public Property kla_OrderrefVerplicht As Boolean

    Get
      Return GetBooleanValue("kla_OrderrefVerplicht")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_OrderrefVerplicht") <> value Then
        SetBooleanValue("kla_OrderrefVerplicht", value)
        NotifyPropertyChanged("kla_OrderrefVerplicht")
      End If
    End Set

  End Property

  Public Property kla_AdministratiekostenBerekenen As Boolean

    Get
      Return GetBooleanValue("kla_AdministratiekostenBerekenen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_AdministratiekostenBerekenen") <> value Then
        SetBooleanValue("kla_AdministratiekostenBerekenen", value)
        NotifyPropertyChanged("kla_AdministratiekostenBerekenen")
      End If
    End Set

  End Property

  Public Property kla_OrderkostenBerekenen As Boolean

    Get
      Return GetBooleanValue("kla_OrderkostenBerekenen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_OrderkostenBerekenen") <> value Then
        SetBooleanValue("kla_OrderkostenBerekenen", value)
        NotifyPropertyChanged("kla_OrderkostenBerekenen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column, separate from kla_IncassokortingPercentage.
  ''' </summary>
  Public Property kla_Incasso As Boolean

    Get
      Return GetBooleanValue("kla_Incasso")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_Incasso") <> value Then
        SetBooleanValue("kla_Incasso", value)
        NotifyPropertyChanged("kla_Incasso")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column with the standard handling.
  ''' </summary>
  Public Property kla_DefaultBestelFiliaalnr As Integer

    Get
      Return GetIntegerValue("kla_DefaultBestelFiliaalnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_DefaultBestelFiliaalnr") <> value Then
        SetIntegerValue("kla_DefaultBestelFiliaalnr", value)
        NotifyPropertyChanged("kla_DefaultBestelFiliaalnr")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer column whose name is the string Expr1. Renaming it in the query breaks both this
  ''' getter and setter at run time, not at compile time.
  ''' </summary>
  Public Property Expr1 As Integer

    Get
      Return GetIntegerValue("Expr1")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("Expr1") <> value Then
        SetIntegerValue("Expr1", value)
        NotifyPropertyChanged("Expr1")
      End If
    End Set

  End Property

  Public Property kla_GeenAanmaning As Boolean

    Get
      Return GetBooleanValue("kla_GeenAanmaning")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_GeenAanmaning") <> value Then
        SetBooleanValue("kla_GeenAanmaning", value)
        NotifyPropertyChanged("kla_GeenAanmaning")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Decimal column; equal values at a different scale raise no change event.
  ''' </summary>
  Public Property kla_WebExtra As Decimal

    Get
      Return GetDecimalValue("kla_WebExtra")
    End Get

    Set(ByVal value As Decimal)
      If GetDecimalValue("kla_WebExtra") <> value Then
        SetDecimalValue("kla_WebExtra", value)
        NotifyPropertyChanged("kla_WebExtra")
      End If
    End Set

  End Property

  Public Property kla_ApartFaktureren As Boolean

    Get
      Return GetBooleanValue("kla_ApartFaktureren")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_ApartFaktureren") <> value Then
        SetBooleanValue("kla_ApartFaktureren", value)
        NotifyPropertyChanged("kla_ApartFaktureren")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Integer klant number stored as-is. This class does not check that it refers to an existing
  ''' klant or that kla_ApartFaktureren is set.
  ''' </summary>
  Public Property kla_ApartFakturerenKlantnr As Integer

    Get
      Return GetIntegerValue("kla_ApartFakturerenKlantnr")
    End Get

    Set(ByVal value As Integer)
      If GetIntegerValue("kla_ApartFakturerenKlantnr") <> value Then
        SetIntegerValue("kla_ApartFakturerenKlantnr", value)
        NotifyPropertyChanged("kla_ApartFakturerenKlantnr")
      End If
    End Set

  End Property

  Public Property kla_GeenBetaalwijzeTonen As Boolean

    Get
      Return GetBooleanValue("kla_GeenBetaalwijzeTonen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_GeenBetaalwijzeTonen") <> value Then
        SetBooleanValue("kla_GeenBetaalwijzeTonen", value)
        NotifyPropertyChanged("kla_GeenBetaalwijzeTonen")
      End If
    End Set

  End Property

  Public Property kla_GeenMailingenVersturen As Boolean

    Get
      Return GetBooleanValue("kla_GeenMailingenVersturen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_GeenMailingenVersturen") <> value Then
        SetBooleanValue("kla_GeenMailingenVersturen", value)
        NotifyPropertyChanged("kla_GeenMailingenVersturen")
      End If
    End Set

  End Property

  Public Property kla_GeenExterneDataVersturen As Boolean

    Get
      Return GetBooleanValue("kla_GeenExterneDataVersturen")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_GeenExterneDataVersturen") <> value Then
        SetBooleanValue("kla_GeenExterneDataVersturen", value)
        NotifyPropertyChanged("kla_GeenExterneDataVersturen")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Boolean column, independent of the kla_KredietLimiet amount.
  ''' </summary>
  Public Property kla_KredietLimietBlokkade As Boolean

    Get
      Return GetBooleanValue("kla_KredietLimietBlokkade")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_KredietLimietBlokkade") <> value Then
        SetBooleanValue("kla_KredietLimietBlokkade", value)
        NotifyPropertyChanged("kla_KredietLimietBlokkade")
      End If
    End Set

  End Property

  Public Property kla_AfleverAdrKeuzeVerplicht As Boolean

    Get
      Return GetBooleanValue("kla_AfleverAdrKeuzeVerplicht")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_AfleverAdrKeuzeVerplicht") <> value Then
        SetBooleanValue("kla_AfleverAdrKeuzeVerplicht", value)
        NotifyPropertyChanged("kla_AfleverAdrKeuzeVerplicht")
      End If
    End Set

  End Property

  ''' <summary>
  ''' String column, separate from rel_EmailAdres; neither one is copied into the other.
  ''' </summary>
  Public Property kla_EmailadresAdministratie As String

    Get
      Return GetStringValue("kla_EmailadresAdministratie")
    End Get

    Set(ByVal value As String)
      If GetStringValue("kla_EmailadresAdministratie") <> value Then
        SetStringValue("kla_EmailadresAdministratie", value)
        NotifyPropertyChanged("kla_EmailadresAdministratie")
      End If
    End Set

  End Property

  ''' <summary>
  ''' kla_EmailPDFFaktuur and kla_FaktuurAlleenPDF are separate flags. Setting one does not change
  ''' the other.
  ''' </summary>
  Public Property kla_EmailPDFFaktuur As Boolean

    Get
      Return GetBooleanValue("kla_EmailPDFFaktuur")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_EmailPDFFaktuur") <> value Then
        SetBooleanValue("kla_EmailPDFFaktuur", value)
        NotifyPropertyChanged("kla_EmailPDFFaktuur")
      End If
    End Set

  End Property

  Public Property kla_FaktuurAlleenPDF As Boolean

    Get
      Return GetBooleanValue("kla_FaktuurAlleenPDF")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_FaktuurAlleenPDF") <> value Then
        SetBooleanValue("kla_FaktuurAlleenPDF", value)
        NotifyPropertyChanged("kla_FaktuurAlleenPDF")
      End If
    End Set

  End Property

  ''' <summary>
  ''' Last mapped column, using the same compare-then-set rule as every property above.
  ''' </summary>
  Public Property kla_GebruikROB As Boolean

    Get
      Return GetBooleanValue("kla_GebruikROB")
    End Get

    Set(ByVal value As Boolean)
      If GetBooleanValue("kla_GebruikROB") <> value Then
        SetBooleanValue("kla_GebruikROB", value)
        NotifyPropertyChanged("kla_GebruikROB")
      End If
    End Set

  End Property


  ''' <summary>
  ''' Creates a mapper without passing a DataRow to the base. The shared factories in this class
  ''' never use this constructor; they always pass a row.
  ''' </summary>
  Public Sub New()

    MyBase.New()

  End Sub


  ''' <summary>
  ''' Used by both GetEmptyRow and GetKlant. The row is handed to the base, and all the property
  ''' accessors read and write that row by column name.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)

    MyBase.New(dr)

  End Sub

End Class
