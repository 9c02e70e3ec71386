' Maps rows of the LijstLayRelLeveranciers source onto typed properties, each backed by one named
' column of the DataRow held by the ExtDataRowMapper base. Shared loaders build instances from
' SQL: GetLeverancier fetches one row by lev_Leveranciernr, either through an ExtSqlCommand on a
' connection string or through an IDbSession, and GetBestelvoorkeurLeveranciers loads every row
' flagged lev_Bestelvoorkeur. GetEmptyRow produces a blank row that has the table's columns but no
' stored data, and is the fallback when a lookup finds nothing. Every property reads through a
' typed Get*Value helper of the base. Setters write through the matching Set*Value helper and then
' raise NotifyPropertyChanged, normally only when the value differs from the stored one or
' OverwriteMode is on. The two GetLeverancier overloads differ on a miss: the connection-string
' one always returns an object, while the session one returns Nothing.
Option Strict On
Option Explicit On

Imports Prinevia.Common.Data
Imports Prinevia.QuickORM
''' <summary>
''' SerializableAttribute is not inherited by subclasses, so it has to be declared on this class
''' itself for instances to be marked serializable, whatever the base class carries.
''' </summary>
<Serializable()>
Public Class DboLijstlayRelLeveranciersRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboLijstlayRelLeveranciersRow)
    ''' <summary>
    ''' Returns a Type, not an instance. GetEmptyRow hands it back as its failure value, so a caller
    ''' of GetEmptyRow must check the result's type before treating it as a row.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboLijstlayRelLeveranciersRow)
    End Function
    ''' <summary>
    ''' Declared As Object because it yields either a row wrapper or the Type from EmptyType.
    ''' GetLeverancier tells the two apart with TryCast and falls back to the parameterless
    ''' constructor when it gets the Type.
    ''' </summary>
    Public Shared Function GetEmptyRow(ByVal connectionString As String) As Object
        ' TOP (0) returns no data rows but the DataTable still receives the full column schema of
        ' LijstLayRelLeveranciers, which is all NewRow needs below.
        Dim dt As DataTable = New ExtSqlCommand("SELECT TOP (0) * FROM LijstLayRelLeveranciers", False, connectionString).GetDataTable()
        ' A Nothing table means the query produced no result. In that case the Type object is
        ' returned instead of a row.
        If Not dt Is Nothing Then
            ' DataTable.NewRow creates a row with the table's columns and their default values but
            ' does not add it to dt.Rows. The wrapper therefore holds a detached row, and this
            ' call inserts nothing.
            Return New DboLijstlayRelLeveranciersRow(dt.NewRow())
        End If
        Return EmptyType()
    End Function

    ''' <summary>
    ''' Looks up one row by lev_Leveranciernr over a connection string and never returns Nothing.
    ''' For example, levnr 42 with no matching row triggers a second, schema-only query and returns
    ''' a blank row, so callers cannot tell a miss from a hit by a null check.
    ''' </summary>
    Public Shared Function GetLeverancier(connectionString As String, levnr As Integer) As DboLijstlayRelLeveranciersRow
        ' TOP (1) caps the result at one row. There is no ORDER BY, so if several rows share the
        ' same lev_Leveranciernr, SQL Server may return any one of them.
        Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM LijstLayRelLeveranciers WHERE (lev_Leveranciernr = @levnr)", False, connectionString)
        ' The number is bound as a parameter rather than concatenated into the SQL, so the
        ' statement text is the same for every levnr.
        cmd.AddSqlParameter("@levnr", levnr)
        ' GetFirstDataRow yields the first result row, and the code treats Nothing as not found.
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr Is Nothing Then
            ' A miss costs an extra round trip for the TOP (0) query. If that query also yields no
            ' table, TryCast turns the returned Type into Nothing, and the If operator substitutes
            ' a row from the parameterless constructor, whose column contents are up to the base
            ' class.
            Return If(TryCast(GetEmptyRow(connectionString), DboLijstlayRelLeveranciersRow), New DboLijstlayRelLeveranciersRow())
        Else
            ' Properties on the returned object read and write this fetched row.
            Return New DboLijstlayRelLeveranciersRow(dr)
        End If
    End Function
    ''' <summary>
    ''' Runs the same lookup as the connection-string overload, but through an IDbSession. Here a
    ''' miss returns Nothing, so callers must null-check, and no blank-row fallback query is made.
    ''' </summary>
    Public Shared Function GetLeverancier(dbSession As IDbSession, levnr As Integer) As DboLijstlayRelLeveranciersRow
        ' The command is built without any connection string. The session passed in executes it in
        ' GetFirstDataRow.
        Dim cmd As DataCommand = DataCommand.Create("SELECT TOP (1) * FROM LijstLayRelLeveranciers WHERE (lev_Leveranciernr = @levnr)")
        cmd.AddParameter("levnr", levnr)
        Dim dr As DataRow = dbSession.GetFirstDataRow(cmd)
        If dr Is Nothing Then
            ' No fallback to GetEmptyRow here, because that method needs a connection string,
            ' which this overload does not have.
            Return Nothing
        Else
            Return New DboLijstlayRelLeveranciersRow(dr)
        End If
    End Function

    ''' <summary>
    ''' Selects only rows whose lev_Bestelvoorkeur column equals 1, ordered by rel_Naam. The result
    ''' is an empty list, never Nothing, when the query yields no table or no rows.
    ''' </summary>
    Public Shared Function GetBestelvoorkeurLeveranciers(connectionString As String) As List(Of DboLijstlayRelLeveranciersRow)
        Dim result As New List(Of DboLijstlayRelLeveranciersRow)
        ' The connection string is assigned through the object initializer after construction
        ' rather than passed to the constructor. ORDER BY rel_Naam fixes the list order: names
        ' stored as B, A, C come back as A, B, C.
        Dim cmd As New ExtSqlCommand("SELECT * FROM LijstLayRelLeveranciers WHERE lev_Bestelvoorkeur = 1 ORDER BY rel_Naam") With {.ConnectionString = connectionString}
        Dim dt As DataTable = cmd.GetDataTable
        ' Guarding against a Nothing table keeps the method from throwing, and simply leaves the
        ' list empty.
        If Not dt Is Nothing Then
            ' One wrapper is built per DataRow of the same table, in query order, so list index i
            ' corresponds to dt.Rows(i).
            For Each dr As DataRow In dt.Rows
                result.Add(New DboLijstlayRelLeveranciersRow(dr))
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Key column for both GetLeverancier overloads. Changing it on a loaded row only changes the
    ''' in-memory column, and the object does not re-query.
    ''' </summary>
    Public Property lev_Leveranciernr() As Integer
        Get
            Return GetIntegerValue("lev_Leveranciernr")
        End Get
        Set(ByVal Value As Integer)
            ' Or, unlike OrElse, evaluates both operands, so the current column value is read even
            ' when OverwriteMode is True. With OverwriteMode False, assigning 5 over a stored 5
            ' neither writes nor notifies.
            If GetIntegerValue("lev_Leveranciernr") <> Value Or OverwriteMode Then
                SetIntegerValue("lev_Leveranciernr", Value)
                ' The write happens before the notification, so a handler that reads the property
                ' back sees the new value.
                NotifyPropertyChanged("lev_Leveranciernr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same compare-then-write pattern as lev_Leveranciernr. Integer columns compare by value, so
    ''' reassigning the stored number is a no-op unless OverwriteMode is set.
    ''' </summary>
    Public Property lev_Relatienr() As Integer
        Get
            Return GetIntegerValue("lev_Relatienr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lev_Relatienr") <> Value Or OverwriteMode Then
                SetIntegerValue("lev_Relatienr", Value)
                NotifyPropertyChanged("lev_Relatienr")
            End If
        End Set
    End Property
    Public Property lev_Leverancierbeschrijving() As String
        Get
            Return GetStringValue("lev_Leverancierbeschrijving")
        End Get
        Set(ByVal Value As String)
            ' The two-argument String.Equals compares ordinally and case-sensitively, so changing
            ' "abc" to "ABC" counts as a change and notifies. Nothing and "" are also treated as
            ' different values.
            If Not String.Equals(GetStringValue("lev_Leverancierbeschrijving"), Value) Or OverwriteMode Then
                SetStringValue("lev_Leverancierbeschrijving", Value)
                NotifyPropertyChanged("lev_Leverancierbeschrijving")
            End If
        End Set
    End Property
    Public Property lev_KlantnrBijLeverancier() As String
        Get
            Return GetStringValue("lev_KlantnrBijLeverancier")
        End Get
        Set(ByVal Value As String)
            ' String setters use the same ordinal comparison, so trailing spaces or differing case
            ' are enough to trigger a write.
            If Not String.Equals(GetStringValue("lev_KlantnrBijLeverancier"), Value) Or OverwriteMode Then
                SetStringValue("lev_KlantnrBijLeverancier", Value)
                NotifyPropertyChanged("lev_KlantnrBijLeverancier")
            End If
        End Set
    End Property
    Public Property lev_Betaalblokkade() As Boolean
        Get
            Return GetBooleanValue("lev_Betaalblokkade")
        End Get
        Set(ByVal Value As Boolean)
            ' Boolean comparison: assigning True over a stored True with OverwriteMode off does
            ' nothing and raises no event.
            If GetBooleanValue("lev_Betaalblokkade") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_Betaalblokkade", Value)
                NotifyPropertyChanged("lev_Betaalblokkade")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Short limits the value to -32768..32767. Under Option Strict On, a caller holding an Integer
    ''' must convert explicitly, so an out-of-range count fails at that conversion rather than in
    ''' this setter.
    ''' </summary>
    Public Property lev_Krediettermijn() As Short
        Get
            Return GetShortValue("lev_Krediettermijn")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("lev_Krediettermijn") <> Value Or OverwriteMode Then
                SetShortValue("lev_Krediettermijn", Value)
                NotifyPropertyChanged("lev_Krediettermijn")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Another Short column with the same range limit and the same change check as
    ''' lev_Krediettermijn.
    ''' </summary>
    Public Property lev_BetalingsKortingDagen() As Short
        Get
            Return GetShortValue("lev_BetalingsKortingDagen")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("lev_BetalingsKortingDagen") <> Value Or OverwriteMode Then
                SetShortValue("lev_BetalingsKortingDagen", Value)
                NotifyPropertyChanged("lev_BetalingsKortingDagen")
            End If
        End Set
    End Property
    Public Property lev_BetalingsKortingPercentage() As Decimal
        Get
            Return GetDecimalValue("lev_BetalingsKortingPercentage")
        End Get
        Set(ByVal Value As Decimal)
            ' Decimal <> compares numeric value and ignores scale, so assigning 2.50 over a stored
            ' 2.5 is seen as unchanged and neither writes nor notifies unless OverwriteMode is on.
            If GetDecimalValue("lev_BetalingsKortingPercentage") <> Value Or OverwriteMode Then
                SetDecimalValue("lev_BetalingsKortingPercentage", Value)
                NotifyPropertyChanged("lev_BetalingsKortingPercentage")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Short column with the same behaviour as lev_BetalingsKortingDagen. No range or sign check is
    ''' applied here beyond the type itself.
    ''' </summary>
    Public Property lev_KredietBeperkingDagen() As Short
        Get
            Return GetShortValue("lev_KredietBeperkingDagen")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("lev_KredietBeperkingDagen") <> Value Or OverwriteMode Then
                SetShortValue("lev_KredietBeperkingDagen", Value)
                NotifyPropertyChanged("lev_KredietBeperkingDagen")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Decimal column with the same scale-insensitive comparison, so 10 and 10.00 are treated as
    ''' equal.
    ''' </summary>
    Public Property lev_KredietBeperkingPercentage() As Decimal
        Get
            Return GetDecimalValue("lev_KredietBeperkingPercentage")
        End Get
        Set(ByVal Value As Decimal)
            If GetDecimalValue("lev_KredietBeperkingPercentage") <> Value Or OverwriteMode Then
                SetDecimalValue("lev_KredietBeperkingPercentage", Value)
                NotifyPropertyChanged("lev_KredietBeperkingPercentage")
            End If
        End Set
    End Property
    Public Property lev_ValutaIsoCode() As String
        Get
            Return GetStringValue("lev_ValutaIsoCode")
        End Get
        Set(ByVal Value As String)
            ' Case-sensitive comparison means that replacing "eur" with "EUR" counts as a change.
            ' The setter does not validate or normalise the code.
            If Not String.Equals(GetStringValue("lev_ValutaIsoCode"), Value) Or OverwriteMode Then
                SetStringValue("lev_ValutaIsoCode", Value)
                NotifyPropertyChanged("lev_ValutaIsoCode")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored as a Short code. The setter accepts any value in the Short range without checking it
    ''' against a list.
    ''' </summary>
    Public Property lev_LeverSoort() As Short
        Get
            Return GetShortValue("lev_LeverSoort")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("lev_LeverSoort") <> Value Or OverwriteMode Then
                SetShortValue("lev_LeverSoort", Value)
                NotifyPropertyChanged("lev_LeverSoort")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain Boolean column that follows the shared setter pattern. Its value does not affect which
    ''' rows the loaders in this class return.
    ''' </summary>
    Public Property lev_Actief() As Boolean
        Get
            Return GetBooleanValue("lev_Actief")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("lev_Actief") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_Actief", Value)
                NotifyPropertyChanged("lev_Actief")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Free-text column. Any string, including Nothing, is written as given once it differs
    ''' ordinally from the stored value.
    ''' </summary>
    Public Property lev_Kladblok() As String
        Get
            Return GetStringValue("lev_Kladblok")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("lev_Kladblok"), Value) Or OverwriteMode Then
                SetStringValue("lev_Kladblok", Value)
                NotifyPropertyChanged("lev_Kladblok")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Sort key for GetBestelvoorkeurLeveranciers. Changing it on a loaded row does not reorder a
    ''' list that has already been returned.
    ''' </summary>
    Public Property rel_Naam() As String
        Get
            Return GetStringValue("rel_Naam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Naam"), Value) Or OverwriteMode Then
                SetStringValue("rel_Naam", Value)
                NotifyPropertyChanged("rel_Naam")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Each contact column (contact person, phone, fax, mobile, e-mail, website) is independent,
    ''' and setting one never touches another.
    ''' </summary>
    Public Property rel_Contactpers() As String
        Get
            Return GetStringValue("rel_Contactpers")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Contactpers"), Value) Or OverwriteMode Then
                SetStringValue("rel_Contactpers", Value)
                NotifyPropertyChanged("rel_Contactpers")
            End If
        End Set
    End Property
    Public Property rel_Telefoonnr() As String
        Get
            Return GetStringValue("rel_Telefoonnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Telefoonnr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Telefoonnr", Value)
                NotifyPropertyChanged("rel_Telefoonnr")
            End If
        End Set
    End Property
    Public Property rel_Faxnr() As String
        Get
            Return GetStringValue("rel_Faxnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Faxnr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Faxnr", Value)
                NotifyPropertyChanged("rel_Faxnr")
            End If
        End Set
    End Property
    Public Property rel_Mobielnr() As String
        Get
            Return GetStringValue("rel_Mobielnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Mobielnr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Mobielnr", Value)
                NotifyPropertyChanged("rel_Mobielnr")
            End If
        End Set
    End Property
    Public Property rel_EmailAdres() As String
        Get
            Return GetStringValue("rel_EmailAdres")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_EmailAdres"), Value) Or OverwriteMode Then
                SetStringValue("rel_EmailAdres", Value)
                NotifyPropertyChanged("rel_EmailAdres")
            End If
        End Set
    End Property
    Public Property rel_WebSite() As String
        Get
            Return GetStringValue("rel_WebSite")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_WebSite"), Value) Or OverwriteMode Then
                SetStringValue("rel_WebSite", Value)
                NotifyPropertyChanged("rel_WebSite")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This string column and rel_Wachtwoord below are read and written exactly like every other
    ''' string column, through GetStringValue and SetStringValue.
    ''' </summary>
    Public Property rel_Gebruikersnaam() As String
        Get
            Return GetStringValue("rel_Gebruikersnaam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Gebruikersnaam"), Value) Or OverwriteMode Then
                SetStringValue("rel_Gebruikersnaam", Value)
                NotifyPropertyChanged("rel_Gebruikersnaam")
            End If
        End Set
    End Property
    Public Property rel_Wachtwoord() As String
        Get
            Return GetStringValue("rel_Wachtwoord")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Wachtwoord"), Value) Or OverwriteMode Then
                SetStringValue("rel_Wachtwoord", Value)
                NotifyPropertyChanged("rel_Wachtwoord")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Three separate Mailcode columns share one pattern. Setting rel_Mailcode1 leaves
    ''' rel_Mailcode2 and rel_Mailcode3 unchanged.
    ''' </summary>
    Public Property rel_Mailcode1() As String
        Get
            Return GetStringValue("rel_Mailcode1")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Mailcode1"), Value) Or OverwriteMode Then
                SetStringValue("rel_Mailcode1", Value)
                NotifyPropertyChanged("rel_Mailcode1")
            End If
        End Set
    End Property
    Public Property rel_Mailcode2() As String
        Get
            Return GetStringValue("rel_Mailcode2")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Mailcode2"), Value) Or OverwriteMode Then
                SetStringValue("rel_Mailcode2", Value)
                NotifyPropertyChanged("rel_Mailcode2")
            End If
        End Set
    End Property
    Public Property rel_Mailcode3() As String
        Get
            Return GetStringValue("rel_Mailcode3")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Mailcode3"), Value) Or OverwriteMode Then
                SetStringValue("rel_Mailcode3", Value)
                NotifyPropertyChanged("rel_Mailcode3")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The rel_Kvk columns are three independent strings, with no cross-checking between number,
    ''' name and place.
    ''' </summary>
    Public Property rel_Kvknr() As String
        Get
            Return GetStringValue("rel_Kvknr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Kvknr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Kvknr", Value)
                NotifyPropertyChanged("rel_Kvknr")
            End If
        End Set
    End Property
    Public Property rel_KvkNaam() As String
        Get
            Return GetStringValue("rel_KvkNaam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_KvkNaam"), Value) Or OverwriteMode Then
                SetStringValue("rel_KvkNaam", Value)
                NotifyPropertyChanged("rel_KvkNaam")
            End If
        End Set
    End Property
    Public Property rel_KvkPlaats() As String
        Get
            Return GetStringValue("rel_KvkPlaats")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_KvkPlaats"), Value) Or OverwriteMode Then
                SetStringValue("rel_KvkPlaats", Value)
                NotifyPropertyChanged("rel_KvkPlaats")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored as entered. The setter does no format validation.
    ''' </summary>
    Public Property rel_Btwnr() As String
        Get
            Return GetStringValue("rel_Btwnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Btwnr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Btwnr", Value)
                NotifyPropertyChanged("rel_Btwnr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The bank columns (account number, bank name, bank place, giro number) are separate from
    ''' rel_IBAN and rel_Swiftcode further down, and no setter keeps them in sync.
    ''' </summary>
    Public Property rel_BankRekeningnr() As String
        Get
            Return GetStringValue("rel_BankRekeningnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_BankRekeningnr"), Value) Or OverwriteMode Then
                SetStringValue("rel_BankRekeningnr", Value)
                NotifyPropertyChanged("rel_BankRekeningnr")
            End If
        End Set
    End Property
    Public Property rel_BankNaam() As String
        Get
            Return GetStringValue("rel_BankNaam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_BankNaam"), Value) Or OverwriteMode Then
                SetStringValue("rel_BankNaam", Value)
                NotifyPropertyChanged("rel_BankNaam")
            End If
        End Set
    End Property
    Public Property rel_BankPlaats() As String
        Get
            Return GetStringValue("rel_BankPlaats")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_BankPlaats"), Value) Or OverwriteMode Then
                SetStringValue("rel_BankPlaats", Value)
                NotifyPropertyChanged("rel_BankPlaats")
            End If
        End Set
    End Property
    Public Property rel_Gironr() As String
        Get
            Return GetStringValue("rel_Gironr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Gironr"), Value) Or OverwriteMode Then
                SetStringValue("rel_Gironr", Value)
                NotifyPropertyChanged("rel_Gironr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Starts the first of three parallel address groups, prefixed adr_, adrf_ and adra_. Each
    ''' group has InternAdresnr, SoortAdres, Naam, Adres, Nr, Postcode, Plaats and Land, and each
    ''' maps its own columns, so editing one group leaves the others untouched.
    ''' </summary>
    Public Property adr_InternAdresnr() As Integer
        Get
            Return GetIntegerValue("adr_InternAdresnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("adr_InternAdresnr") <> Value Or OverwriteMode Then
                SetIntegerValue("adr_InternAdresnr", Value)
                NotifyPropertyChanged("adr_InternAdresnr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Short-typed address kind for the adr_ group, with the same range limit as the other Short
    ''' columns.
    ''' </summary>
    Public Property adr_SoortAdres() As Short
        Get
            Return GetShortValue("adr_SoortAdres")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("adr_SoortAdres") <> Value Or OverwriteMode Then
                SetShortValue("adr_SoortAdres", Value)
                NotifyPropertyChanged("adr_SoortAdres")
            End If
        End Set
    End Property
    Public Property adr_Naam() As String
        Get
            Return GetStringValue("adr_Naam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Naam"), Value) Or OverwriteMode Then
                SetStringValue("adr_Naam", Value)
                NotifyPropertyChanged("adr_Naam")
            End If
        End Set
    End Property
    Public Property adr_Adres() As String
        Get
            Return GetStringValue("adr_Adres")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Adres"), Value) Or OverwriteMode Then
                SetStringValue("adr_Adres", Value)
                NotifyPropertyChanged("adr_Adres")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Kept separate from adr_Adres, so a caller who composes a full street line has to read both
    ''' columns.
    ''' </summary>
    Public Property adr_Nr() As String
        Get
            Return GetStringValue("adr_Nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Nr"), Value) Or OverwriteMode Then
                SetStringValue("adr_Nr", Value)
                NotifyPropertyChanged("adr_Nr")
            End If
        End Set
    End Property
    Public Property adr_Postcode() As String
        Get
            Return GetStringValue("adr_Postcode")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Postcode"), Value) Or OverwriteMode Then
                SetStringValue("adr_Postcode", Value)
                NotifyPropertyChanged("adr_Postcode")
            End If
        End Set
    End Property
    Public Property adr_Plaats() As String
        Get
            Return GetStringValue("adr_Plaats")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Plaats"), Value) Or OverwriteMode Then
                SetStringValue("adr_Plaats", Value)
                NotifyPropertyChanged("adr_Plaats")
            End If
        End Set
    End Property
    Public Property adr_Land() As String
        Get
            Return GetStringValue("adr_Land")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Land"), Value) Or OverwriteMode Then
                SetStringValue("adr_Land", Value)
                NotifyPropertyChanged("adr_Land")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Second address group, with the same eight fields as the adr_ group but mapped to the adrf_
    ''' columns.
    ''' </summary>
    Public Property adrf_InternAdresnr() As Integer
        Get
            Return GetIntegerValue("adrf_InternAdresnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("adrf_InternAdresnr") <> Value Or OverwriteMode Then
                SetIntegerValue("adrf_InternAdresnr", Value)
                NotifyPropertyChanged("adrf_InternAdresnr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Short-typed address kind for the adrf_ group. It is independent of adr_SoortAdres.
    ''' </summary>
    Public Property adrf_SoortAdres() As Short
        Get
            Return GetShortValue("adrf_SoortAdres")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("adrf_SoortAdres") <> Value Or OverwriteMode Then
                SetShortValue("adrf_SoortAdres", Value)
                NotifyPropertyChanged("adrf_SoortAdres")
            End If
        End Set
    End Property
    Public Property adrf_Naam() As String
        Get
            Return GetStringValue("adrf_Naam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Naam"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Naam", Value)
                NotifyPropertyChanged("adrf_Naam")
            End If
        End Set
    End Property
    Public Property adrf_Adres() As String
        Get
            Return GetStringValue("adrf_Adres")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Adres"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Adres", Value)
                NotifyPropertyChanged("adrf_Adres")
            End If
        End Set
    End Property
    Public Property adrf_Nr() As String
        Get
            Return GetStringValue("adrf_Nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Nr"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Nr", Value)
                NotifyPropertyChanged("adrf_Nr")
            End If
        End Set
    End Property
    Public Property adrf_Postcode() As String
        Get
            Return GetStringValue("adrf_Postcode")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Postcode"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Postcode", Value)
                NotifyPropertyChanged("adrf_Postcode")
            End If
        End Set
    End Property
    Public Property adrf_Plaats() As String
        Get
            Return GetStringValue("adrf_Plaats")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Plaats"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Plaats", Value)
                NotifyPropertyChanged("adrf_Plaats")
            End If
        End Set
    End Property
    Public Property adrf_Land() As String
        Get
            Return GetStringValue("adrf_Land")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Land"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Land", Value)
                NotifyPropertyChanged("adrf_Land")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Third address group, mapped to the adra_ columns and following the same layout as adr_ and
    ''' adrf_.
    ''' </summary>
    Public Property adra_InternAdresnr() As Integer
        Get
            Return GetIntegerValue("adra_InternAdresnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("adra_InternAdresnr") <> Value Or OverwriteMode Then
                SetIntegerValue("adra_InternAdresnr", Value)
                NotifyPropertyChanged("adra_InternAdresnr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Short-typed address kind for the adra_ group, with no link to the other two groups' kinds.
    ''' </summary>
    Public Property adra_SoortAdres() As Short
        Get
            Return GetShortValue("adra_SoortAdres")
        End Get
        Set(ByVal Value As Short)
            If GetShortValue("adra_SoortAdres") <> Value Or OverwriteMode Then
                SetShortValue("adra_SoortAdres", Value)
                NotifyPropertyChanged("adra_SoortAdres")
            End If
        End Set
    End Property
    Public Property adra_Naam() As String
        Get
            Return GetStringValue("adra_Naam")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Naam"), Value) Or OverwriteMode Then
                SetStringValue("adra_Naam", Value)
                NotifyPropertyChanged("adra_Naam")
            End If
        End Set
    End Property
    Public Property adra_Adres() As String
        Get
            Return GetStringValue("adra_Adres")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Adres"), Value) Or OverwriteMode Then
                SetStringValue("adra_Adres", Value)
                NotifyPropertyChanged("adra_Adres")
            End If
        End Set
    End Property
    Public Property adra_Nr() As String
        Get
            Return GetStringValue("adra_Nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Nr"), Value) Or OverwriteMode Then
                SetStringValue("adra_Nr", Value)
                NotifyPropertyChanged("adra_Nr")
            End If
        End Set
    End Property
    Public Property adra_Postcode() As String
        Get
            Return GetStringValue("adra_Postcode")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Postcode"), Value) Or OverwriteMode Then
                SetStringValue("adra_Postcode", Value)
                NotifyPropertyChanged("adra_Postcode")
            End If
        End Set
    End Property
    Public Property adra_Plaats() As String
        Get
            Return GetStringValue("adra_Plaats")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Plaats"), Value) Or OverwriteMode Then
                SetStringValue("adra_Plaats", Value)
                NotifyPropertyChanged("adra_Plaats")
            End If
        End Set
    End Property
    Public Property adra_Land() As String
        Get
            Return GetStringValue("adra_Land")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Land"), Value) Or OverwriteMode Then
                SetStringValue("adra_Land", Value)
                NotifyPropertyChanged("adra_Land")
            End If
        End Set
    End Property
    ''' <summary>
    ''' A column of its own, separate from adr_Postcode and adr_Plaats. Setting those two does not
    ''' update this one here, and vice versa.
    ''' </summary>
    Public Property adr_PC_Woonpl() As String
        Get
            Return GetStringValue("adr_PC_Woonpl")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_PC_Woonpl"), Value) Or OverwriteMode Then
                SetStringValue("adr_PC_Woonpl", Value)
                NotifyPropertyChanged("adr_PC_Woonpl")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Likewise separate from adr_Adres and adr_Nr. No code in this class derives it from them or
    ''' keeps the values consistent.
    ''' </summary>
    Public Property adr_Straat_nr() As String
        Get
            Return GetStringValue("adr_Straat_nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adr_Straat_nr"), Value) Or OverwriteMode Then
                SetStringValue("adr_Straat_nr", Value)
                NotifyPropertyChanged("adr_Straat_nr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Combined postcode and place column for the adrf_ group, independent of adrf_Postcode and
    ''' adrf_Plaats.
    ''' </summary>
    Public Property adrf_PC_Woonpl() As String
        Get
            Return GetStringValue("adrf_PC_Woonpl")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_PC_Woonpl"), Value) Or OverwriteMode Then
                SetStringValue("adrf_PC_Woonpl", Value)
                NotifyPropertyChanged("adrf_PC_Woonpl")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Combined street and number column for the adrf_ group, independent of adrf_Adres and
    ''' adrf_Nr.
    ''' </summary>
    Public Property adrf_Straat_nr() As String
        Get
            Return GetStringValue("adrf_Straat_nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adrf_Straat_nr"), Value) Or OverwriteMode Then
                SetStringValue("adrf_Straat_nr", Value)
                NotifyPropertyChanged("adrf_Straat_nr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Combined postcode and place column for the adra_ group, with the same independence from
    ''' adra_Postcode and adra_Plaats.
    ''' </summary>
    Public Property adra_PC_Woonpl() As String
        Get
            Return GetStringValue("adra_PC_Woonpl")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_PC_Woonpl"), Value) Or OverwriteMode Then
                SetStringValue("adra_PC_Woonpl", Value)
                NotifyPropertyChanged("adra_PC_Woonpl")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Combined street and number column for the adra_ group, with no link to adra_Adres or
    ''' adra_Nr.
    ''' </summary>
    Public Property adra_Straat_nr() As String
        Get
            Return GetStringValue("adra_Straat_nr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("adra_Straat_nr"), Value) Or OverwriteMode Then
                SetStringValue("adra_Straat_nr", Value)
                NotifyPropertyChanged("adra_Straat_nr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' A second Integer number column, independent of lev_Leveranciernr. The loaders in this class
    ''' never filter on it.
    ''' </summary>
    Public Property lev_PartsnetLeveranciernr() As Integer
        Get
            Return GetIntegerValue("lev_PartsnetLeveranciernr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lev_PartsnetLeveranciernr") <> Value Or OverwriteMode Then
                SetIntegerValue("lev_PartsnetLeveranciernr", Value)
                NotifyPropertyChanged("lev_PartsnetLeveranciernr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored as given, with the same ordinal change check as the other strings.
    ''' </summary>
    Public Property rel_Swiftcode() As String
        Get
            Return GetStringValue("rel_Swiftcode")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_Swiftcode"), Value) Or OverwriteMode Then
                SetStringValue("rel_Swiftcode", Value)
                NotifyPropertyChanged("rel_Swiftcode")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Held as a plain string with no format or checksum check in the setter, and separate from
    ''' rel_BankRekeningnr.
    ''' </summary>
    Public Property rel_IBAN() As String
        Get
            Return GetStringValue("rel_IBAN")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_IBAN"), Value) Or OverwriteMode Then
                SetStringValue("rel_IBAN", Value)
                NotifyPropertyChanged("rel_IBAN")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses the levs_ prefix but is mapped and set exactly like the lev_ columns.
    ''' </summary>
    Public Property levs_Omschrijving() As String
        Get
            Return GetStringValue("levs_Omschrijving")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("levs_Omschrijving"), Value) Or OverwriteMode Then
                SetStringValue("levs_Omschrijving", Value)
                NotifyPropertyChanged("levs_Omschrijving")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Separate column from rel_Naam. Changing rel_Naam does not update it.
    ''' </summary>
    Public Property rel_NaamVerkort() As String
        Get
            Return GetStringValue("rel_NaamVerkort")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("rel_NaamVerkort"), Value) Or OverwriteMode Then
                SetStringValue("rel_NaamVerkort", Value)
                NotifyPropertyChanged("rel_NaamVerkort")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The Boolean flags from here to lev_IcvToepassen each map one column, and they follow the
    ''' shared compare, write, notify pattern.
    ''' </summary>
    Public Property lev_BackorderMogelijk() As Boolean
        Get
            Return GetBooleanValue("lev_BackorderMogelijk")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("lev_BackorderMogelijk") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_BackorderMogelijk", Value)
                NotifyPropertyChanged("lev_BackorderMogelijk")
            End If
        End Set
    End Property
    Public Property lev_OrderrefVerplicht() As Boolean
        Get
            Return GetBooleanValue("lev_OrderrefVerplicht")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("lev_OrderrefVerplicht") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_OrderrefVerplicht", Value)
                NotifyPropertyChanged("lev_OrderrefVerplicht")
            End If
        End Set
    End Property
    Public Property lev_Incasso() As Boolean
        Get
            Return GetBooleanValue("lev_Incasso")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("lev_Incasso") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_Incasso", Value)
                NotifyPropertyChanged("lev_Incasso")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Integer column. Reassigning the stored number is a no-op unless OverwriteMode is on.
    ''' </summary>
    Public Property lev_GrootboekCodering() As Integer
        Get
            Return GetIntegerValue("lev_GrootboekCodering")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("lev_GrootboekCodering") <> Value Or OverwriteMode Then
                SetIntegerValue("lev_GrootboekCodering", Value)
                NotifyPropertyChanged("lev_GrootboekCodering")
            End If
        End Set
    End Property
    Public Property lev_IcvToepassen() As Boolean
        Get
            Return GetBooleanValue("lev_IcvToepassen")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("lev_IcvToepassen") <> Value Or OverwriteMode Then
                SetBooleanValue("lev_IcvToepassen", Value)
                NotifyPropertyChanged("lev_IcvToepassen")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Decimal column with scale-insensitive comparison, so 100 and 100.00 are the same value here.
    ''' </summary>
    Public Property lev_MinOrderBedrag() As Decimal
        Get
            Return GetDecimalValue("lev_MinOrderBedrag")
        End Get
        Set(ByVal Value As Decimal)
            If GetDecimalValue("lev_MinOrderBedrag") <> Value Or OverwriteMode Then
                SetDecimalValue("lev_MinOrderBedrag", Value)
                NotifyPropertyChanged("lev_MinOrderBedrag")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Filter column for GetBestelvoorkeurLeveranciers, which returns only rows where this column
    ''' is 1.
    ''' </summary>
    Public Property lev_Bestelvoorkeur As Boolean
        Get
            Return GetBooleanValue("lev_Bestelvoorkeur")
        End Get
        Set(value As Boolean)
            ' This setter has no OverwriteMode term, so assigning the stored value never writes or
            ' notifies, even when OverwriteMode is on. Every other setter in the class does write
            ' in that case.
            If GetBooleanValue("lev_Bestelvoorkeur") <> value Then
                SetBooleanValue("lev_Bestelvoorkeur", value)
                NotifyPropertyChanged("lev_Bestelvoorkeur")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Used by GetLeverancier as the last fallback, when neither a matching row nor a schema-only
    ''' row could be obtained.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Wraps the given DataRow. Every loader in this class builds its results through this
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub


End Class
