' Maps one row of the RelKlanten table onto a typed object and offers shared lookups by customer
' number. Each mapped property reads and writes its column through the typed getters and setters
' of the ExtDataRowMapper base. A setter raises NotifyPropertyChanged only after comparing the new
' value with the stored one and finding a difference. The shared functions take a connection
' string on every call and run parameterized queries, either through ExtSqlCommand or through a
' session from SqlSessionFactory, and return a wrapped row, a name or a flag. The instance
' ConnectionString starts out empty in both constructors and is read only by kla_KlantSoortExt, so
' it must be assigned before that property can return anything but an empty string.
Imports System.Data
Imports System.Data.SqlClient
Imports Prinevia.QuickORM
Imports Prinevia.Common
''' <summary>
''' Marked Serializable so instances can go through .NET serialization; the class passes its own
''' type as the type argument of the generic base.
''' </summary>
<Serializable()> Public Class DboRelKlantenRow
  Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboRelKlantenRow)

#Region "Shared methods"

  ''' <summary>
  ''' Returns the mapped type without needing an instance, so it can be used from a shared context.
  ''' </summary>
  Public Shared Function EmptyType() As Type
    Return GetType(DboRelKlantenRow)
  End Function

  ''' <summary>
  ''' Builds a blank row with the table's current column layout. TOP (0) makes the server send the
  ''' schema of RelKlanten but no data, and DataTable.NewRow then creates a row with those columns
  ''' that is not yet added to the table's Rows. The connection string serves only this query; the
  ''' returned row's ConnectionString is still "" from the constructor.
  ''' </summary>
  Public Shared Function GetEmptyRow(ByVal connectionString As String) As DboRelKlantenRow
    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (0) * FROM RelKlanten", False, connectionString)
    Dim tbl As DataTable = cmd.GetDataTable
    ' When GetDataTable yields no table there is no schema to build from, so the function falls
    ' through to Nothing.
    If tbl IsNot Nothing Then Return New DboRelKlantenRow(tbl.NewRow)
    Return Nothing
  End Function

#Region "Convenience properties"

  ''' <summary>
  ''' Backing store for ConnectionString; it lives on this object, not in the wrapped DataRow, so it
  ''' is not one of the mapped columns.
  ''' </summary>
  Private _ConnectionString As String
  Public Property ConnectionString As String
    Get
      Return _ConnectionString
    End Get
    Set(value As String)
      _ConnectionString = value
    End Set
  End Property

#End Region

#Region "Extension selects"

  ''' <summary>
  ''' Loads the full row for one customer number, or Nothing when no RelKlanten row has that
  ''' kla_Klantnr. TOP (1) limits the result to one row even if the number occurred more than once,
  ''' and GetFirstDataRow takes that row. Example: GetKlant(cs, 1001) wraps the row whose
  ''' kla_Klantnr is 1001.
  ''' </summary>
  Public Shared Function GetKlant(connectionString As String, klantnr As Integer) As DboRelKlantenRow
    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) * FROM RelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
    ' The number is bound as a parameter instead of being concatenated into the SQL, so the query
    ' text stays the same for every customer number.
    cmd.AddSqlParameter("@klantnr", klantnr)
    Dim dr As DataRow = cmd.GetFirstDataRow
    If dr Is Nothing Then Return Nothing
    Return New DboRelKlantenRow(dr)
  End Function

  ''' <summary>
  ''' Returns the relation name of a customer by following kla_Relatienr to
  ''' Relaties.rel_InternRelatienr. Because this is an inner join, a customer whose relation row is
  ''' absent yields no row at all, just like an unknown customer number.
  ''' </summary>
  Public Shared Function GetKlantNaam(connectionString As String, klantnr As Integer) As String
    ' The query has a single placeholder, @p0, and klantnr is the only value passed after the
    ' query to ExecuteScalar, so it fills that placeholder.
    Dim query As String = "
      SELECT        Relaties.rel_Naam
      FROM          RelKlanten INNER JOIN Relaties ON RelKlanten.kla_Relatienr = Relaties.rel_InternRelatienr
      WHERE        (RelKlanten.kla_Klantnr = @p0)"

    ' The factory and the session share one Using, so VB disposes them in reverse order, session
    ' first and then factory, whenever the block is left, including through the Return inside it
    ' or an exception.
    Using factory As New Prinevia.Common.Data.SqlSessionFactory(connectionString), dbSession As Prinevia.Common.Data.IDbSession = factory.OpenSession()
      Dim result As String = dbSession.ExecuteScalar(Of String)(query, klantnr)
      ' Callers get "" instead of Nothing whenever the scalar comes back as Nothing, so an unknown
      ' customer cannot be told apart from an empty name by the result alone.
      If result Is Nothing Then result = ""
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Reports whether at least one RelKlanten row carries the given customer number. An aggregate
  ''' without GROUP BY returns exactly one row, so an unknown number produces a row holding 0, not
  ''' an empty result. Example: two rows with kla_Klantnr 7 give COUNT 2 and True; none gives 0 and
  ''' False.
  ''' </summary>
  Public Shared Function KlantBestaat(connectionString As String, klantnr As Integer) As Boolean
    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT COUNT(kla_Klantnr) FROM RelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
    cmd.AddSqlParameter("@klantnr", klantnr)
    Dim dr As DataRow = cmd.GetFirstDataRow
    ' Either a missing row or a DBNull in the first column counts as "does not exist". The check
    ' runs before CInt, so DBNull is never converted.
    If dr Is Nothing OrElse DBNull.Value.Equals(dr(0)) Then Return False
    Return CInt(dr(0)) > 0
  End Function

  ''' <summary>
  ''' Reads only the kla_GeenExterneDataVersturen column of one customer. When no row matches, the
  ''' result is True, so an unknown customer number is treated as having the flag set.
  ''' </summary>
  Public Shared Function GetGeenExterneDataVersturen(connectionString As String, klantnr As Integer) As Boolean
    Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT TOP (1) kla_GeenExterneDataVersturen FROM RelKlanten WHERE (kla_Klantnr = @klantnr)", False, connectionString)
    cmd.AddSqlParameter("@klantnr", klantnr)
    Dim dr As DataRow = cmd.GetFirstDataRow
    If dr Is Nothing Then Return True
    ' The column is read by name from the first returned row and converted with CBool.
    Return CBool(dr("kla_GeenExterneDataVersturen"))
  End Function

#End Region

#End Region

#Region "Constructors"

  ''' <summary>
  ''' The base constructor runs first. ConnectionString is then set to "" rather than left Nothing,
  ''' which is the state kla_KlantSoortExt tests with String.IsNullOrEmpty.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    ConnectionString = ""
  End Sub

  ''' <summary>
  ''' Wraps an existing DataRow, such as one returned by GetKlant or created by GetEmptyRow, and the
  ''' mapped properties read and write that row's columns. The connection string is not taken from
  ''' the row and must be set separately.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
    ConnectionString = ""
  End Sub

#End Region

#Region "Mapped properties"

  ''' <summary>
  ''' Every mapped property below has the same shape. The getter reads its column through the base
  ''' getter for the column's type. The setter reads the current value, exits when it is equal, and
  ''' otherwise writes the column and raises NotifyPropertyChanged with the column name. Example:
  ''' with kla_Klantnr at 1001, assigning 1001 neither touches the row nor raises an event, while
  ''' assigning 1002 writes and notifies once.
  ''' </summary>
  Public Property kla_Klantnr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_Klantnr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_Klantnr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_Klantnr", value)
      MyBase.NotifyPropertyChanged("kla_Klantnr")
    End Set
  End Property

  ''' <summary>
  ''' Guid equality compares the full 128-bit value, so only a different identifier counts as a
  ''' change.
  ''' </summary>
  Public Property kla_GUID As Guid
    Get
      Return MyBase.GetGUIDValue("kla_GUID")
    End Get
    Set(ByVal value As Guid)
      If MyBase.GetGUIDValue("kla_GUID") = value Then Exit Property
      MyBase.SetGUIDValue("kla_GUID", value)
      MyBase.NotifyPropertyChanged("kla_GUID")
    End Set
  End Property

  ''' <summary>
  ''' VB's = on strings treats Nothing and "" as equal, so assigning "" when the getter yields
  ''' Nothing, or the reverse, exits without writing or notifying. The same holds for every String
  ''' property in this class.
  ''' </summary>
  Public Property kla_KlantBeschrijving As String
    Get
      Return MyBase.GetStringValue("kla_KlantBeschrijving")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_KlantBeschrijving") = value Then Exit Property
      MyBase.SetStringValue("kla_KlantBeschrijving", value)
      MyBase.NotifyPropertyChanged("kla_KlantBeschrijving")
    End Set
  End Property

  Public Property kla_Clusternr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_Clusternr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_Clusternr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_Clusternr", value)
      MyBase.NotifyPropertyChanged("kla_Clusternr")
    End Set
  End Property

  ''' <summary>
  ''' This is the column GetKlantNaam joins on to reach Relaties.rel_InternRelatienr. That lookup
  ''' reads the database, so a value changed here but not yet stored is not what it follows.
  ''' </summary>
  Public Property kla_Relatienr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_Relatienr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_Relatienr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_Relatienr", value)
      MyBase.NotifyPropertyChanged("kla_Relatienr")
    End Set
  End Property

  ''' <summary>
  ''' Boolean columns go through GetBooleanValue and SetBooleanValue, so how a DBNull column reads
  ''' is decided in the base getter, not here.
  ''' </summary>
  Public Property kla_BTWBerekenen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_BTWBerekenen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_BTWBerekenen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_BTWBerekenen", value)
      MyBase.NotifyPropertyChanged("kla_BTWBerekenen")
    End Set
  End Property

  Public Property kla_Verkoopblokkade As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_Verkoopblokkade")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_Verkoopblokkade") = value Then Exit Property
      MyBase.SetBooleanValue("kla_Verkoopblokkade", value)
      MyBase.NotifyPropertyChanged("kla_Verkoopblokkade")
    End Set
  End Property

  ''' <summary>
  ''' Short (Int16) property, so the value must fit -32768 to 32767 before it can be assigned; the
  ''' same range applies to the other Short columns.
  ''' </summary>
  Public Property kla_Krediettermijn As Short
    Get
      Return MyBase.GetShortValue("kla_Krediettermijn")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("kla_Krediettermijn") = value Then Exit Property
      MyBase.SetShortValue("kla_Krediettermijn", value)
      MyBase.NotifyPropertyChanged("kla_Krediettermijn")
    End Set
  End Property

  Public Property kla_KrediettermijnBlokkade As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_KrediettermijnBlokkade")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_KrediettermijnBlokkade") = value Then Exit Property
      MyBase.SetBooleanValue("kla_KrediettermijnBlokkade", value)
      MyBase.NotifyPropertyChanged("kla_KrediettermijnBlokkade")
    End Set
  End Property

  ''' <summary>
  ''' Decimal equality is by numeric value, so 100 and 100.00 are equal, and assigning one while the
  ''' other is stored raises no notification; this applies to every Decimal property here.
  ''' </summary>
  Public Property kla_KredietLimiet As Decimal
    Get
      Return MyBase.GetDecimalValue("kla_KredietLimiet")
    End Get
    Set(ByVal value As Decimal)
      If MyBase.GetDecimalValue("kla_KredietLimiet") = value Then Exit Property
      MyBase.SetDecimalValue("kla_KredietLimiet", value)
      MyBase.NotifyPropertyChanged("kla_KredietLimiet")
    End Set
  End Property

  Public Property kla_KredietLimietBlokkade As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_KredietLimietBlokkade")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_KredietLimietBlokkade") = value Then Exit Property
      MyBase.SetBooleanValue("kla_KredietLimietBlokkade", value)
      MyBase.NotifyPropertyChanged("kla_KredietLimietBlokkade")
    End Set
  End Property

  Public Property kla_BetalingskortingPercentage As Decimal
    Get
      Return MyBase.GetDecimalValue("kla_BetalingskortingPercentage")
    End Get
    Set(ByVal value As Decimal)
      If MyBase.GetDecimalValue("kla_BetalingskortingPercentage") = value Then Exit Property
      MyBase.SetDecimalValue("kla_BetalingskortingPercentage", value)
      MyBase.NotifyPropertyChanged("kla_BetalingskortingPercentage")
    End Set
  End Property

  Public Property kla_BetalingskortingDagen As Short
    Get
      Return MyBase.GetShortValue("kla_BetalingskortingDagen")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("kla_BetalingskortingDagen") = value Then Exit Property
      MyBase.SetShortValue("kla_BetalingskortingDagen", value)
      MyBase.NotifyPropertyChanged("kla_BetalingskortingDagen")
    End Set
  End Property

  Public Property kla_KredietBeperkingPercentage As Decimal
    Get
      Return MyBase.GetDecimalValue("kla_KredietBeperkingPercentage")
    End Get
    Set(ByVal value As Decimal)
      If MyBase.GetDecimalValue("kla_KredietBeperkingPercentage") = value Then Exit Property
      MyBase.SetDecimalValue("kla_KredietBeperkingPercentage", value)
      MyBase.NotifyPropertyChanged("kla_KredietBeperkingPercentage")
    End Set
  End Property

  Public Property kla_KredietBeperkingDagen As Short
    Get
      Return MyBase.GetShortValue("kla_KredietBeperkingDagen")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("kla_KredietBeperkingDagen") = value Then Exit Property
      MyBase.SetShortValue("kla_KredietBeperkingDagen", value)
      MyBase.NotifyPropertyChanged("kla_KredietBeperkingDagen")
    End Set
  End Property

  Public Property kla_IncassokortingPercentage As Decimal
    Get
      Return MyBase.GetDecimalValue("kla_IncassokortingPercentage")
    End Get
    Set(ByVal value As Decimal)
      If MyBase.GetDecimalValue("kla_IncassokortingPercentage") = value Then Exit Property
      MyBase.SetDecimalValue("kla_IncassokortingPercentage", value)
      MyBase.NotifyPropertyChanged("kla_IncassokortingPercentage")
    End Set
  End Property

  Public Property kla_ValutaIsocode As String
    Get
      Return MyBase.GetStringValue("kla_ValutaIsocode")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_ValutaIsocode") = value Then Exit Property
      MyBase.SetStringValue("kla_ValutaIsocode", value)
      MyBase.NotifyPropertyChanged("kla_ValutaIsocode")
    End Set
  End Property

  ''' <summary>
  ''' kla_KlantSoortExt reads this same column to build its display text, so a change here shows up
  ''' in that text on its next read.
  ''' </summary>
  Public Property kla_KlantSoort As Short
    Get
      Return MyBase.GetShortValue("kla_KlantSoort")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("kla_KlantSoort") = value Then Exit Property
      MyBase.SetShortValue("kla_KlantSoort", value)
      MyBase.NotifyPropertyChanged("kla_KlantSoort")
    End Set
  End Property

  ''' <summary>
  ''' Read-only text for the customer type, built on every read. With a connection string set, it
  ''' queries RelKlantsrt for the description of the stored kla_KlantSoort code. Nothing is cached,
  ''' so each read costs one database round trip and reflects the table at that moment.
  ''' </summary>
  Public ReadOnly Property kla_KlantSoortExt As String
    Get
      If Not String.IsNullOrEmpty(ConnectionString) Then
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand("SELECT klas_Omschrijving FROM RelKlantsrt WHERE klas_Kodeklantsrt = @klantsoort", False, ConnectionString)
        ' The Short code is widened with CInt to Integer before binding; widening never loses a
        ' value.
        cmd.AddSqlParameter("klantsoort", CInt(MyBase.GetShortValue("kla_KlantSoort")))
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If dr IsNot Nothing Then
          ' Only the first returned row's description is used. Example: code 3 with description
          ' "Wholesale" gives "3 - Wholesale".
          Return MyBase.GetShortValue("kla_KlantSoort").ToString() + " - " + dr("klas_Omschrijving").ToString()
        Else
          ' When RelKlantsrt has no row for the code, the text is the bare code, for example "3".
          Return MyBase.GetShortValue("kla_KlantSoort").ToString()
        End If
      Else
        ' Without a connection string no query runs and the result is "" whatever the stored code
        ' is, which is the state straight after either constructor.
        Return ""
      End If
    End Get
  End Property

  Public Property kla_KlantCategorie As Integer
    Get
      Return MyBase.GetIntegerValue("kla_KlantCategorie")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_KlantCategorie") = value Then Exit Property
      MyBase.SetIntegerValue("kla_KlantCategorie", value)
      MyBase.NotifyPropertyChanged("kla_KlantCategorie")
    End Set
  End Property

  Public Property kla_Kortingscode As Short
    Get
      Return MyBase.GetShortValue("kla_Kortingscode")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("kla_Kortingscode") = value Then Exit Property
      MyBase.SetShortValue("kla_Kortingscode", value)
      MyBase.NotifyPropertyChanged("kla_Kortingscode")
    End Set
  End Property

  Public Property kla_Actief As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_Actief")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_Actief") = value Then Exit Property
      MyBase.SetBooleanValue("kla_Actief", value)
      MyBase.NotifyPropertyChanged("kla_Actief")
    End Set
  End Property

  Public Property kla_Verzamelfaktuurtoegestaan As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_Verzamelfaktuurtoegestaan")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_Verzamelfaktuurtoegestaan") = value Then Exit Property
      MyBase.SetBooleanValue("kla_Verzamelfaktuurtoegestaan", value)
      MyBase.NotifyPropertyChanged("kla_Verzamelfaktuurtoegestaan")
    End Set
  End Property

  Public Property kla_OrderrefVerplicht As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_OrderrefVerplicht")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_OrderrefVerplicht") = value Then Exit Property
      MyBase.SetBooleanValue("kla_OrderrefVerplicht", value)
      MyBase.NotifyPropertyChanged("kla_OrderrefVerplicht")
    End Set
  End Property

  Public Property kla_Defaultfaktuurlayout As Integer
    Get
      Return MyBase.GetIntegerValue("kla_Defaultfaktuurlayout")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_Defaultfaktuurlayout") = value Then Exit Property
      MyBase.SetIntegerValue("kla_Defaultfaktuurlayout", value)
      MyBase.NotifyPropertyChanged("kla_Defaultfaktuurlayout")
    End Set
  End Property

  Public Property kla_Defaultpakbonlayout As Integer
    Get
      Return MyBase.GetIntegerValue("kla_Defaultpakbonlayout")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_Defaultpakbonlayout") = value Then Exit Property
      MyBase.SetIntegerValue("kla_Defaultpakbonlayout", value)
      MyBase.NotifyPropertyChanged("kla_Defaultpakbonlayout")
    End Set
  End Property

  Public Property kla_Kladblok As String
    Get
      Return MyBase.GetStringValue("kla_Kladblok")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_Kladblok") = value Then Exit Property
      MyBase.SetStringValue("kla_Kladblok", value)
      MyBase.NotifyPropertyChanged("kla_Kladblok")
    End Set
  End Property

  Public Property kla_KladblokFinancieel As String
    Get
      Return MyBase.GetStringValue("kla_KladblokFinancieel")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_KladblokFinancieel") = value Then Exit Property
      MyBase.SetStringValue("kla_KladblokFinancieel", value)
      MyBase.NotifyPropertyChanged("kla_KladblokFinancieel")
    End Set
  End Property

  Public Property kla_BackorderMogelijk As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_BackorderMogelijk")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_BackorderMogelijk") = value Then Exit Property
      MyBase.SetBooleanValue("kla_BackorderMogelijk", value)
      MyBase.NotifyPropertyChanged("kla_BackorderMogelijk")
    End Set
  End Property

  Public Property kla_BackorderVerzamelen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_BackorderVerzamelen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_BackorderVerzamelen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_BackorderVerzamelen", value)
      MyBase.NotifyPropertyChanged("kla_BackorderVerzamelen")
    End Set
  End Property

  Public Property kla_BackorderHistPrijs As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_BackorderHistPrijs")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_BackorderHistPrijs") = value Then Exit Property
      MyBase.SetBooleanValue("kla_BackorderHistPrijs", value)
      MyBase.NotifyPropertyChanged("kla_BackorderHistPrijs")
    End Set
  End Property

  Public Property kla_BackorderBijDirecteBestelling As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_BackorderBijDirecteBestelling")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_BackorderBijDirecteBestelling") = value Then Exit Property
      MyBase.SetBooleanValue("kla_BackorderBijDirecteBestelling", value)
      MyBase.NotifyPropertyChanged("kla_BackorderBijDirecteBestelling")
    End Set
  End Property

  Public Property kla_MGKlantID As Integer
    Get
      Return MyBase.GetIntegerValue("kla_MGKlantID")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_MGKlantID") = value Then Exit Property
      MyBase.SetIntegerValue("kla_MGKlantID", value)
      MyBase.NotifyPropertyChanged("kla_MGKlantID")
    End Set
  End Property

  Public Property kla_WebshopInlog As String
    Get
      Return MyBase.GetStringValue("kla_WebshopInlog")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_WebshopInlog") = value Then Exit Property
      MyBase.SetStringValue("kla_WebshopInlog", value)
      MyBase.NotifyPropertyChanged("kla_WebshopInlog")
    End Set
  End Property

  Public Property kla_HFS As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_HFS")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_HFS") = value Then Exit Property
      MyBase.SetBooleanValue("kla_HFS", value)
      MyBase.NotifyPropertyChanged("kla_HFS")
    End Set
  End Property

  Public Property kla_HFSVastPasnr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_HFSVastPasnr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_HFSVastPasnr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_HFSVastPasnr", value)
      MyBase.NotifyPropertyChanged("kla_HFSVastPasnr")
    End Set
  End Property

  Public Property kla_Route As String
    Get
      Return MyBase.GetStringValue("kla_Route")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_Route") = value Then Exit Property
      MyBase.SetStringValue("kla_Route", value)
      MyBase.NotifyPropertyChanged("kla_Route")
    End Set
  End Property

  Public Property kla_Bezorgen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_Bezorgen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_Bezorgen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_Bezorgen", value)
      MyBase.NotifyPropertyChanged("kla_Bezorgen")
    End Set
  End Property

  Public Property kla_ViaEasyRoute As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_ViaEasyRoute")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_ViaEasyRoute") = value Then Exit Property
      MyBase.SetBooleanValue("kla_ViaEasyRoute", value)
      MyBase.NotifyPropertyChanged("kla_ViaEasyRoute")
    End Set
  End Property

  Public Property kla_Bedrijvenpas As String
    Get
      Return MyBase.GetStringValue("kla_Bedrijvenpas")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_Bedrijvenpas") = value Then Exit Property
      MyBase.SetStringValue("kla_Bedrijvenpas", value)
      MyBase.NotifyPropertyChanged("kla_Bedrijvenpas")
    End Set
  End Property

  Public Property kla_Barcode As String
    Get
      Return MyBase.GetStringValue("kla_Barcode")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_Barcode") = value Then Exit Property
      MyBase.SetStringValue("kla_Barcode", value)
      MyBase.NotifyPropertyChanged("kla_Barcode")
    End Set
  End Property

  Public Property kla_VastePakBonTekst As String
    Get
      Return MyBase.GetStringValue("kla_VastePakBonTekst")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_VastePakBonTekst") = value Then Exit Property
      MyBase.SetStringValue("kla_VastePakBonTekst", value)
      MyBase.NotifyPropertyChanged("kla_VastePakBonTekst")
    End Set
  End Property

  Public Property kla_OrderMemo As String
    Get
      Return MyBase.GetStringValue("kla_OrderMemo")
    End Get
    Set(ByVal value As String)
      If MyBase.GetStringValue("kla_OrderMemo") = value Then Exit Property
      MyBase.SetStringValue("kla_OrderMemo", value)
      MyBase.NotifyPropertyChanged("kla_OrderMemo")
    End Set
  End Property

  Public Property kla_RetourKostenBerekenen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_RetourKostenBerekenen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_RetourKostenBerekenen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_RetourKostenBerekenen", value)
      MyBase.NotifyPropertyChanged("kla_RetourKostenBerekenen")
    End Set
  End Property

  Public Property kla_AdministratiekostenBerekenen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_AdministratiekostenBerekenen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_AdministratiekostenBerekenen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_AdministratiekostenBerekenen", value)
      MyBase.NotifyPropertyChanged("kla_AdministratiekostenBerekenen")
    End Set
  End Property

  Public Property kla_OrderkostenBerekenen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_OrderkostenBerekenen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_OrderkostenBerekenen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_OrderkostenBerekenen", value)
      MyBase.NotifyPropertyChanged("kla_OrderkostenBerekenen")
    End Set
  End Property

  Public Property kla_Incasso As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_Incasso")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_Incasso") = value Then Exit Property
      MyBase.SetBooleanValue("kla_Incasso", value)
      MyBase.NotifyPropertyChanged("kla_Incasso")
    End Set
  End Property

  Public Property kla_GeenAanmaning As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_GeenAanmaning")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_GeenAanmaning") = value Then Exit Property
      MyBase.SetBooleanValue("kla_GeenAanmaning", value)
      MyBase.NotifyPropertyChanged("kla_GeenAanmaning")
    End Set
  End Property

  Public Property kla_DefaultBestelFiliaalnr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_DefaultBestelFiliaalnr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_DefaultBestelFiliaalnr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_DefaultBestelFiliaalnr", value)
      MyBase.NotifyPropertyChanged("kla_DefaultBestelFiliaalnr")
    End Set
  End Property

  Public Property kla_WebExtra As Decimal
    Get
      Return MyBase.GetDecimalValue("kla_WebExtra")
    End Get
    Set(ByVal value As Decimal)
      If MyBase.GetDecimalValue("kla_WebExtra") = value Then Exit Property
      MyBase.SetDecimalValue("kla_WebExtra", value)
      MyBase.NotifyPropertyChanged("kla_WebExtra")
    End Set
  End Property

  Public Property kla_ApartFaktureren As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_ApartFaktureren")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_ApartFaktureren") = value Then Exit Property
      MyBase.SetBooleanValue("kla_ApartFaktureren", value)
      MyBase.NotifyPropertyChanged("kla_ApartFaktureren")
    End Set
  End Property

  Public Property kla_ApartFakturerenKlantnr As Integer
    Get
      Return MyBase.GetIntegerValue("kla_ApartFakturerenKlantnr")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_ApartFakturerenKlantnr") = value Then Exit Property
      MyBase.SetIntegerValue("kla_ApartFakturerenKlantnr", value)
      MyBase.NotifyPropertyChanged("kla_ApartFakturerenKlantnr")
    End Set
  End Property

  Public Property kla_GeenBetaalwijzeTonen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_GeenBetaalwijzeTonen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_GeenBetaalwijzeTonen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_GeenBetaalwijzeTonen", value)
      MyBase.NotifyPropertyChanged("kla_GeenBetaalwijzeTonen")
    End Set
  End Property

  Public Property kla_AfleverAdrKeuzeVerplicht As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_AfleverAdrKeuzeVerplicht")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_AfleverAdrKeuzeVerplicht") = value Then Exit Property
      MyBase.SetBooleanValue("kla_AfleverAdrKeuzeVerplicht", value)
      MyBase.NotifyPropertyChanged("kla_AfleverAdrKeuzeVerplicht")
    End Set
  End Property

  Public Property kla_EmailadresAdministratie As String
    Get
      Return MyBase.GetStringValue("kla_EmailadresAdministratie")
    End Get
    Set(ByVal value As String)
      ' Trims leading and trailing white space before the comparison, so " abc " is stored as
      ' "abc", and re-entering the current value with extra spaces raises no event. Nothing and ""
      ' skip Trim, which cannot be called on Nothing, and reach the comparison unchanged.
      If Not String.IsNullOrEmpty(value) Then value = value.Trim()

      ' Because trimming happens first, this setter never stores surrounding white space in the
      ' column.
      If MyBase.GetStringValue("kla_EmailadresAdministratie") = value Then Exit Property
      MyBase.SetStringValue("kla_EmailadresAdministratie", value)
      MyBase.NotifyPropertyChanged("kla_EmailadresAdministratie")
    End Set
  End Property

  Public Property kla_EmailPDFFaktuur As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_EmailPDFFaktuur")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_EmailPDFFaktuur") = value Then Exit Property
      MyBase.SetBooleanValue("kla_EmailPDFFaktuur", value)
      MyBase.NotifyPropertyChanged("kla_EmailPDFFaktuur")
    End Set
  End Property

  Public Property kla_FaktuurAlleenPDF As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_FaktuurAlleenPDF")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_FaktuurAlleenPDF") = value Then Exit Property
      MyBase.SetBooleanValue("kla_FaktuurAlleenPDF", value)
      MyBase.NotifyPropertyChanged("kla_FaktuurAlleenPDF")
    End Set
  End Property

  Public Property kla_GebruikROB As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_GebruikROB")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_GebruikROB") = value Then Exit Property
      MyBase.SetBooleanValue("kla_GebruikROB", value)
      MyBase.NotifyPropertyChanged("kla_GebruikROB")
    End Set
  End Property

  Public Property kla_IsParticulier As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_IsParticulier")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_IsParticulier") = value Then Exit Property
      MyBase.SetBooleanValue("kla_IsParticulier", value)
      MyBase.NotifyPropertyChanged("kla_IsParticulier")
    End Set
  End Property

  Public Property kla_LeaseMaatschappijNummer As Integer
    Get
      Return MyBase.GetIntegerValue("kla_LeaseMaatschappijNummer")
    End Get
    Set(ByVal value As Integer)
      If MyBase.GetIntegerValue("kla_LeaseMaatschappijNummer") = value Then Exit Property
      MyBase.SetIntegerValue("kla_LeaseMaatschappijNummer", value)
      MyBase.NotifyPropertyChanged("kla_LeaseMaatschappijNummer")
    End Set
  End Property

  Public Property kla_GeenMailingenVersturen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_GeenMailingenVersturen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_GeenMailingenVersturen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_GeenMailingenVersturen", value)
      MyBase.NotifyPropertyChanged("kla_GeenMailingenVersturen")
    End Set
  End Property

  ''' <summary>
  ''' Instance view of the flag that GetGeenExterneDataVersturen reads straight from the database.
  ''' This property reads the loaded row, so the two can differ until a change here reaches the
  ''' table, and only the shared function defaults to True for an unknown customer.
  ''' </summary>
  Public Property kla_GeenExterneDataVersturen As Boolean
    Get
      Return MyBase.GetBooleanValue("kla_GeenExterneDataVersturen")
    End Get
    Set(ByVal value As Boolean)
      If MyBase.GetBooleanValue("kla_GeenExterneDataVersturen") = value Then Exit Property
      MyBase.SetBooleanValue("kla_GeenExterneDataVersturen", value)
      MyBase.NotifyPropertyChanged("kla_GeenExterneDataVersturen")
    End Set
  End Property

  ''' <summary>
  ''' DateTime equality compares ticks and ignores Kind, so a Utc and a Local value with the same
  ''' ticks count as equal and cause no write.
  ''' </summary>
  Public Property TmsCreate As DateTime
    Get
      Return MyBase.GetDateTimeValue("TmsCreate")
    End Get
    Set(ByVal value As DateTime)
      If MyBase.GetDateTimeValue("TmsCreate") = value Then Exit Property
      MyBase.SetDateTimeValue("TmsCreate", value)
      MyBase.NotifyPropertyChanged("TmsCreate")
    End Set
  End Property

  ''' <summary>
  ''' Uses the same tick comparison as TmsCreate, so assigning the same instant again raises
  ''' nothing.
  ''' </summary>
  Public Property TmsUpdate As DateTime
    Get
      Return MyBase.GetDateTimeValue("TmsUpdate")
    End Get
    Set(ByVal value As DateTime)
      If MyBase.GetDateTimeValue("TmsUpdate") = value Then Exit Property
      MyBase.SetDateTimeValue("TmsUpdate", value)
      MyBase.NotifyPropertyChanged("TmsUpdate")
    End Set
  End Property

  ''' <summary>
  ''' Short column handled like the other Int16 properties: an equal value exits before the write
  ''' and before any notification.
  ''' </summary>
  Public Property Uid As Short
    Get
      Return MyBase.GetShortValue("Uid")
    End Get
    Set(ByVal value As Short)
      If MyBase.GetShortValue("Uid") = value Then Exit Property
      MyBase.SetShortValue("Uid", value)
      MyBase.NotifyPropertyChanged("Uid")
    End Set
  End Property

#End Region

End Class
