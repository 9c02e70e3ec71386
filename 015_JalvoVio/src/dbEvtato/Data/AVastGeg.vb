' Maps one row of the dbo.AVastGeg table onto a LINQ to SQL entity whose properties carry Boolean
' flags, Short and Integer numbers, two Decimal(9,2) values, VarChar paths, DateTime values, and
' three nullable columns. Each mapped property names its private field as Storage. When a
' DataContext materializes a row, it writes those fields directly, so no setter runs and no event
' fires. Writes through a public setter always follow the same route: compare with the current
' value, raise PropertyChanging, store the value, then raise PropertyChanged with the property
' name. That order lets a DataContext take a copy of the row before the first edit, and later send
' only the changed columns in its UPDATE.
Imports System.Data.Sql
Imports System.Data.Linq.Mapping

Imports System.Data
Imports System.Data.Linq
Imports System.ComponentModel


Namespace dbEvtato.Data

	''' <summary>
	''' No Column here sets UpdateCheck, so LINQ to SQL's default applies. On update, every mapped
	''' column is compared with the value first loaded, and a row changed elsewhere since loading
	''' makes SubmitChanges report a change conflict instead of overwriting it. Because the class
	''' implements INotifyPropertyChanging, the DataContext only needs to copy an entity when that
	''' entity is first about to change.
	''' </summary>
	<Table(Name:="dbo.AVastGeg")>
	Public Class AVastGeg
		Implements INotifyPropertyChanging, INotifyPropertyChanged

		''' <summary>
		''' A single shared args object is reused for every PropertyChanging raise, on every
		''' instance and for every property. Listeners to that event therefore cannot tell from it
		''' which property is about to change. The change tracker needs only to know that the entity
		''' is about to change.
		''' </summary>
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs =
				New PropertyChangingEventArgs(String.Empty)

		''' <summary>
		''' Backing field of the identity key. LINQ to SQL writes it directly through Storage when
		''' loading a row. Because of AutoSync.OnInsert, it also writes the server-generated value
		''' back here after an insert. A new instance holds 0 here until then.
		''' </summary>
		Private _cfg_ID As Integer

		''' <summary>
		''' SmallInt columns map to Short, whose range of -32768 to 32767 equals the column's. Any
		''' Short value fits, and no value read back can overflow.
		''' </summary>
		Private _cfg_FaktuurregelsNaarAutohistorie As Short

		Private _cfg_FaktuurAnnulerenToegestaan As Boolean

		Private _cfg_Betaalwijzes As Boolean

		Private _cfg_BetaalwijzeDirectNaFaktuur As Boolean

		Private _cfg_VoorraadHistorieBijhouden As Boolean

		Private _cfg_FaktuurStatistiekBijhouden As Boolean

		Private _cfg_DagstatistiekBijhouden As Boolean

		Private _cfg_ArbeidStatistiekBijhouden As Boolean

		Private _cfg_FinVoorraadadministratie As Boolean

		''' <summary>
		''' Int columns map to Integer, with the same 32-bit range. The class stores these as plain
		''' numbers and does no lookup or check of what a value refers to.
		''' </summary>
		Private _cfg_ArtGroepArbeid As Integer

		Private _cfg_ArtArbeidGesplitst As Integer

		Private _cfg_KlantKrediettermijn As Short

		''' <summary>
		''' Backs a Decimal(9,2) column, which holds at most seven digits before the point and two
		''' after. So 1234567.89 fits, while 12345678 or 0.125 cannot be stored unchanged. The
		''' setter itself accepts any Decimal.
		''' </summary>
		Private _cfg_KlantKredietBepPerc As Decimal

		Private _cfg_KlantKredietBepDagen As Short

		Private _cfg_KlantBetalingsKortPerc As Decimal

		Private _cfg_KlantBetalingsKortDagen As Short

		Private _cfg_KlantDefaultFaktuurLayout As Integer

		Private _cfg_DefaultLayoutVerkMarge As Integer

		Private _cfg_DefaultLayoutInkMarge As Integer

		Private _cfg_DefaultLayoutVerkBtw As Integer

		Private _cfg_DefaultLayoutInkBtw As Integer

		Private _cfg_KlantnrEigenVoorraad As Integer

		''' <summary>
		''' String fields start as Nothing in a new instance. Their columns are NOT NULL, so each
		''' must be assigned before the row is inserted, or the database rejects the INSERT.
		''' </summary>
		Private _cfg_HbasePathConfigIni As String

		Private _cfg_GoeOnt_Dagboek As Short

		Private _cfg_GoeOnt_TeOntvInkoopFakturen As Integer

		Private _cfg_GoeOnt_Herwaardering As Integer

		Private _cfg_VooKor_Dagboek As Short

		Private _cfg_VooKor_Verschillenrekening As Integer

		Private _cfg_DefaultLayoutAutoOrder As Integer

		Private _cfg_DefaultLayoutAutoFaktuur As Integer

		Private _cfg_AfmeldenVia As Short

		''' <summary>
		''' Field for a VarChar(100) NOT NULL column. The class does no path checking, so any string
		''' of up to 100 characters is stored as given, whether or not it names an existing folder.
		''' </summary>
		Private _cfg_BackupPath As String

		Private _cfg_BackupTemp As String

		Private _cfg_BackupComprimeren As Boolean

		Private _cfg_StandaardPathDoc As String

		Private _cfg_ExactMod As Boolean

		''' <summary>
		''' Together with _TmsCreate and _Uid, these are the only fields whose columns accept NULL.
		''' Nothing maps to SQL NULL, and that is what a new instance sends on insert unless these
		''' are set.
		''' </summary>
		Private _TmsUpdate As Nullable(Of Date)

		Private _TmsCreate As Nullable(Of Date)

		''' <summary>
		''' Nothing here stands for SQL NULL and is distinct from a stored 0.
		''' </summary>
		Private _Uid As Nullable(Of Short)

		Private _cfg_BackupMelding As Boolean

		Private _cfg_ExportBest As Boolean

		Private _cfg_ExportPath As String

		Private _cfg_BTWPeriode As Short

		Private _cfg_KlantnrInterneFakturatie As Integer

		Private _cfg_TijdInWoVerplicht As Boolean

		Private _cfg_SluitbPerMutDatum As Boolean

		Private _cfg_ResumeBoekingsverslag As Boolean

		Private _cfg_ClieopPath As String

		Private _cfg_ClieopTestmodus As Boolean

		Private _cfg_BetaalBestandSelectieKnopPerLev As Boolean

		Private _cfg_BetaalBestandVervallenSelecteren As Boolean

		Private _cfg_InkoopMargeSysteemVerplicht As Boolean

		Private _cfg_PlanningPeriode As Integer

		''' <summary>
		''' Date fields default to Date.MinValue, which is in year 1. SQL Server's datetime type
		''' starts in 1753, so a new instance must get real values in these two fields before
		''' insert, or writing the row fails.
		''' </summary>
		Private _cfg_PlanningStartTijd As Date

		Private _cfg_PlanningEindTijd As Date

		Private _cfg_PlanningDuur As Integer

		Private _cfg_PlanningOverboekControle As Boolean

		Private _cfg_PlanningRefreshTime As Integer

		''' <summary>
		''' Leaves every field at its type default: 0 for numbers, False for flags, Nothing for
		''' strings and nullable values, and Date.MinValue for dates. No events fire, because no
		''' setter runs.
		''' </summary>
		Public Sub New()
			MyBase.New
		End Sub

		''' <summary>
		''' IsDbGenerated makes LINQ to SQL leave this column out of the INSERT and let the IDENTITY
		''' produce it. AutoSync.OnInsert then copies the new value into _cfg_ID. As the primary
		''' key, it also identifies the row in UPDATE and DELETE statements and in the DataContext's
		''' identity cache.
		''' </summary>
		<Column(Storage:="_cfg_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>
		Public Property cfg_ID() As Integer
			Get
				Return Me._cfg_ID
			End Get
			Set
				' Assigning the value already held does nothing: no events fire and nothing is
				' recorded as changed. Re-assigning an unchanged value therefore cannot by itself
				' cause an UPDATE.
				If (Me._cfg_ID<> value) Then
					' Raised before the field changes, so a tracker listening here can still
					' capture the old value. Moving this after the assignment would let the copy
					' record the new value, and the edit would go unnoticed.
					Me.SendPropertyChanging
					Me._cfg_ID = value
					' The name string must match the property exactly for name-based listeners
					' such as data bindings. A property renamed without updating this string would
					' leave bound controls showing stale values.
					Me.SendPropertyChanged("cfg_ID")
				End If
			End Set
		End Property

		''' <summary>
		''' SmallInt NOT NULL mapped to Short. The column has no NULL to represent, so a loaded row
		''' always yields a number, and a new instance sends 0 unless this is set.
		''' </summary>
		<Column(Storage:="_cfg_FaktuurregelsNaarAutohistorie", DbType:="SmallInt NOT NULL")>
		Public Property cfg_FaktuurregelsNaarAutohistorie() As Short
			Get
				Return Me._cfg_FaktuurregelsNaarAutohistorie
			End Get
			Set
				If (Me._cfg_FaktuurregelsNaarAutohistorie<> value) Then
					Me.SendPropertyChanging
					Me._cfg_FaktuurregelsNaarAutohistorie = value
					Me.SendPropertyChanged("cfg_FaktuurregelsNaarAutohistorie")
				End If
			End Set
		End Property

		''' <summary>
		''' Bit NOT NULL maps to Boolean: True is stored as 1 and False as 0.
		''' </summary>
		<Column(Storage:="_cfg_FaktuurAnnulerenToegestaan", DbType:="Bit NOT NULL")>
		Public Property cfg_FaktuurAnnulerenToegestaan() As Boolean
			Get
				Return Me._cfg_FaktuurAnnulerenToegestaan
			End Get
			Set
				If (Me._cfg_FaktuurAnnulerenToegestaan<> value) Then
					Me.SendPropertyChanging
					Me._cfg_FaktuurAnnulerenToegestaan = value
					Me.SendPropertyChanged("cfg_FaktuurAnnulerenToegestaan")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_Betaalwijzes", DbType:="Bit NOT NULL")>
		Public Property cfg_Betaalwijzes() As Boolean
			Get
				Return Me._cfg_Betaalwijzes
			End Get
			Set
				If (Me._cfg_Betaalwijzes<> value) Then
					Me.SendPropertyChanging
					Me._cfg_Betaalwijzes = value
					Me.SendPropertyChanged("cfg_Betaalwijzes")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BetaalwijzeDirectNaFaktuur", DbType:="Bit NOT NULL")>
		Public Property cfg_BetaalwijzeDirectNaFaktuur() As Boolean
			Get
				Return Me._cfg_BetaalwijzeDirectNaFaktuur
			End Get
			Set
				If (Me._cfg_BetaalwijzeDirectNaFaktuur<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BetaalwijzeDirectNaFaktuur = value
					Me.SendPropertyChanged("cfg_BetaalwijzeDirectNaFaktuur")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_VoorraadHistorieBijhouden", DbType:="Bit NOT NULL")>
		Public Property cfg_VoorraadHistorieBijhouden() As Boolean
			Get
				Return Me._cfg_VoorraadHistorieBijhouden
			End Get
			Set
				If (Me._cfg_VoorraadHistorieBijhouden<> value) Then
					Me.SendPropertyChanging
					Me._cfg_VoorraadHistorieBijhouden = value
					Me.SendPropertyChanged("cfg_VoorraadHistorieBijhouden")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_FaktuurStatistiekBijhouden", DbType:="Bit NOT NULL")>
		Public Property cfg_FaktuurStatistiekBijhouden() As Boolean
			Get
				Return Me._cfg_FaktuurStatistiekBijhouden
			End Get
			Set
				If (Me._cfg_FaktuurStatistiekBijhouden<> value) Then
					Me.SendPropertyChanging
					Me._cfg_FaktuurStatistiekBijhouden = value
					Me.SendPropertyChanged("cfg_FaktuurStatistiekBijhouden")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DagstatistiekBijhouden", DbType:="Bit NOT NULL")>
		Public Property cfg_DagstatistiekBijhouden() As Boolean
			Get
				Return Me._cfg_DagstatistiekBijhouden
			End Get
			Set
				If (Me._cfg_DagstatistiekBijhouden<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DagstatistiekBijhouden = value
					Me.SendPropertyChanged("cfg_DagstatistiekBijhouden")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ArbeidStatistiekBijhouden", DbType:="Bit NOT NULL")>
		Public Property cfg_ArbeidStatistiekBijhouden() As Boolean
			Get
				Return Me._cfg_ArbeidStatistiekBijhouden
			End Get
			Set
				If (Me._cfg_ArbeidStatistiekBijhouden<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ArbeidStatistiekBijhouden = value
					Me.SendPropertyChanged("cfg_ArbeidStatistiekBijhouden")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_FinVoorraadadministratie", DbType:="Bit NOT NULL")>
		Public Property cfg_FinVoorraadadministratie() As Boolean
			Get
				Return Me._cfg_FinVoorraadadministratie
			End Get
			Set
				If (Me._cfg_FinVoorraadadministratie<> value) Then
					Me.SendPropertyChanging
					Me._cfg_FinVoorraadadministratie = value
					Me.SendPropertyChanged("cfg_FinVoorraadadministratie")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ArtGroepArbeid", DbType:="Int NOT NULL")>
		Public Property cfg_ArtGroepArbeid() As Integer
			Get
				Return Me._cfg_ArtGroepArbeid
			End Get
			Set
				If (Me._cfg_ArtGroepArbeid<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ArtGroepArbeid = value
					Me.SendPropertyChanged("cfg_ArtGroepArbeid")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ArtArbeidGesplitst", DbType:="Int NOT NULL")>
		Public Property cfg_ArtArbeidGesplitst() As Integer
			Get
				Return Me._cfg_ArtArbeidGesplitst
			End Get
			Set
				If (Me._cfg_ArtArbeidGesplitst<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ArtArbeidGesplitst = value
					Me.SendPropertyChanged("cfg_ArtArbeidGesplitst")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantKrediettermijn", DbType:="SmallInt NOT NULL")>
		Public Property cfg_KlantKrediettermijn() As Short
			Get
				Return Me._cfg_KlantKrediettermijn
			End Get
			Set
				If (Me._cfg_KlantKrediettermijn<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantKrediettermijn = value
					Me.SendPropertyChanged("cfg_KlantKrediettermijn")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantKredietBepPerc", DbType:="Decimal(9,2) NOT NULL")>
		Public Property cfg_KlantKredietBepPerc() As Decimal
			Get
				Return Me._cfg_KlantKredietBepPerc
			End Get
			Set
				' Decimal equality ignores trailing zeros. Changing 5.0 to 5.00 is not a change
				' and raises nothing, while changing 5.00 to 5.01 raises both events.
				If (Me._cfg_KlantKredietBepPerc<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantKredietBepPerc = value
					Me.SendPropertyChanged("cfg_KlantKredietBepPerc")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantKredietBepDagen", DbType:="SmallInt NOT NULL")>
		Public Property cfg_KlantKredietBepDagen() As Short
			Get
				Return Me._cfg_KlantKredietBepDagen
			End Get
			Set
				If (Me._cfg_KlantKredietBepDagen<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantKredietBepDagen = value
					Me.SendPropertyChanged("cfg_KlantKredietBepDagen")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantBetalingsKortPerc", DbType:="Decimal(9,2) NOT NULL")>
		Public Property cfg_KlantBetalingsKortPerc() As Decimal
			Get
				Return Me._cfg_KlantBetalingsKortPerc
			End Get
			Set
				If (Me._cfg_KlantBetalingsKortPerc<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantBetalingsKortPerc = value
					Me.SendPropertyChanged("cfg_KlantBetalingsKortPerc")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantBetalingsKortDagen", DbType:="SmallInt NOT NULL")>
		Public Property cfg_KlantBetalingsKortDagen() As Short
			Get
				Return Me._cfg_KlantBetalingsKortDagen
			End Get
			Set
				If (Me._cfg_KlantBetalingsKortDagen<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantBetalingsKortDagen = value
					Me.SendPropertyChanged("cfg_KlantBetalingsKortDagen")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantDefaultFaktuurLayout", DbType:="Int NOT NULL")>
		Public Property cfg_KlantDefaultFaktuurLayout() As Integer
			Get
				Return Me._cfg_KlantDefaultFaktuurLayout
			End Get
			Set
				If (Me._cfg_KlantDefaultFaktuurLayout<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantDefaultFaktuurLayout = value
					Me.SendPropertyChanged("cfg_KlantDefaultFaktuurLayout")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutVerkMarge", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutVerkMarge() As Integer
			Get
				Return Me._cfg_DefaultLayoutVerkMarge
			End Get
			Set
				If (Me._cfg_DefaultLayoutVerkMarge<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutVerkMarge = value
					Me.SendPropertyChanged("cfg_DefaultLayoutVerkMarge")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutInkMarge", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutInkMarge() As Integer
			Get
				Return Me._cfg_DefaultLayoutInkMarge
			End Get
			Set
				If (Me._cfg_DefaultLayoutInkMarge<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutInkMarge = value
					Me.SendPropertyChanged("cfg_DefaultLayoutInkMarge")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutVerkBtw", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutVerkBtw() As Integer
			Get
				Return Me._cfg_DefaultLayoutVerkBtw
			End Get
			Set
				If (Me._cfg_DefaultLayoutVerkBtw<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutVerkBtw = value
					Me.SendPropertyChanged("cfg_DefaultLayoutVerkBtw")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutInkBtw", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutInkBtw() As Integer
			Get
				Return Me._cfg_DefaultLayoutInkBtw
			End Get
			Set
				If (Me._cfg_DefaultLayoutInkBtw<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutInkBtw = value
					Me.SendPropertyChanged("cfg_DefaultLayoutInkBtw")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantnrEigenVoorraad", DbType:="Int NOT NULL")>
		Public Property cfg_KlantnrEigenVoorraad() As Integer
			Get
				Return Me._cfg_KlantnrEigenVoorraad
			End Get
			Set
				If (Me._cfg_KlantnrEigenVoorraad<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantnrEigenVoorraad = value
					Me.SendPropertyChanged("cfg_KlantnrEigenVoorraad")
				End If
			End Set
		End Property

		''' <summary>
		''' VarChar(150) NOT NULL is a non-Unicode column of at most 150 characters. The setter
		''' accepts a longer string, but writing the row then fails. CanBeNull:=false records the
		''' same non-null rule on the mapping.
		''' </summary>
		<Column(Storage:="_cfg_HbasePathConfigIni", DbType:="VarChar(150) NOT NULL", CanBeNull:=false)>
		Public Property cfg_HbasePathConfigIni() As String
			Get
				Return Me._cfg_HbasePathConfigIni
			End Get
			Set
				' The shared String.Equals handles Nothing on either side. Going from Nothing to
				' any string counts as a change, while Nothing to Nothing does not. The comparison
				' is ordinal and case-sensitive, so changing "D:\Data" to "d:\data" raises both
				' events and marks the entity modified.
				If (String.Equals(Me._cfg_HbasePathConfigIni, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_HbasePathConfigIni = value
					Me.SendPropertyChanged("cfg_HbasePathConfigIni")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_GoeOnt_Dagboek", DbType:="SmallInt NOT NULL")>
		Public Property cfg_GoeOnt_Dagboek() As Short
			Get
				Return Me._cfg_GoeOnt_Dagboek
			End Get
			Set
				If (Me._cfg_GoeOnt_Dagboek<> value) Then
					Me.SendPropertyChanging
					Me._cfg_GoeOnt_Dagboek = value
					Me.SendPropertyChanged("cfg_GoeOnt_Dagboek")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_GoeOnt_TeOntvInkoopFakturen", DbType:="Int NOT NULL")>
		Public Property cfg_GoeOnt_TeOntvInkoopFakturen() As Integer
			Get
				Return Me._cfg_GoeOnt_TeOntvInkoopFakturen
			End Get
			Set
				If (Me._cfg_GoeOnt_TeOntvInkoopFakturen<> value) Then
					Me.SendPropertyChanging
					Me._cfg_GoeOnt_TeOntvInkoopFakturen = value
					Me.SendPropertyChanged("cfg_GoeOnt_TeOntvInkoopFakturen")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_GoeOnt_Herwaardering", DbType:="Int NOT NULL")>
		Public Property cfg_GoeOnt_Herwaardering() As Integer
			Get
				Return Me._cfg_GoeOnt_Herwaardering
			End Get
			Set
				If (Me._cfg_GoeOnt_Herwaardering<> value) Then
					Me.SendPropertyChanging
					Me._cfg_GoeOnt_Herwaardering = value
					Me.SendPropertyChanged("cfg_GoeOnt_Herwaardering")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_VooKor_Dagboek", DbType:="SmallInt NOT NULL")>
		Public Property cfg_VooKor_Dagboek() As Short
			Get
				Return Me._cfg_VooKor_Dagboek
			End Get
			Set
				If (Me._cfg_VooKor_Dagboek<> value) Then
					Me.SendPropertyChanging
					Me._cfg_VooKor_Dagboek = value
					Me.SendPropertyChanged("cfg_VooKor_Dagboek")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_VooKor_Verschillenrekening", DbType:="Int NOT NULL")>
		Public Property cfg_VooKor_Verschillenrekening() As Integer
			Get
				Return Me._cfg_VooKor_Verschillenrekening
			End Get
			Set
				If (Me._cfg_VooKor_Verschillenrekening<> value) Then
					Me.SendPropertyChanging
					Me._cfg_VooKor_Verschillenrekening = value
					Me.SendPropertyChanged("cfg_VooKor_Verschillenrekening")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutAutoOrder", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutAutoOrder() As Integer
			Get
				Return Me._cfg_DefaultLayoutAutoOrder
			End Get
			Set
				If (Me._cfg_DefaultLayoutAutoOrder<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutAutoOrder = value
					Me.SendPropertyChanged("cfg_DefaultLayoutAutoOrder")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_DefaultLayoutAutoFaktuur", DbType:="Int NOT NULL")>
		Public Property cfg_DefaultLayoutAutoFaktuur() As Integer
			Get
				Return Me._cfg_DefaultLayoutAutoFaktuur
			End Get
			Set
				If (Me._cfg_DefaultLayoutAutoFaktuur<> value) Then
					Me.SendPropertyChanging
					Me._cfg_DefaultLayoutAutoFaktuur = value
					Me.SendPropertyChanged("cfg_DefaultLayoutAutoFaktuur")
				End If
			End Set
		End Property

		''' <summary>
		''' SmallInt NOT NULL. The class does not check which Short values are meaningful, so
		''' whatever is assigned is stored.
		''' </summary>
		<Column(Storage:="_cfg_AfmeldenVia", DbType:="SmallInt NOT NULL")>
		Public Property cfg_AfmeldenVia() As Short
			Get
				Return Me._cfg_AfmeldenVia
			End Get
			Set
				If (Me._cfg_AfmeldenVia<> value) Then
					Me.SendPropertyChanging
					Me._cfg_AfmeldenVia = value
					Me.SendPropertyChanged("cfg_AfmeldenVia")
				End If
			End Set
		End Property

		''' <summary>
		''' VarChar(100) NOT NULL. It uses the same ordinal String.Equals test and non-null rule as
		''' the other string columns, with a lower length limit than cfg_HbasePathConfigIni.
		''' </summary>
		<Column(Storage:="_cfg_BackupPath", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>
		Public Property cfg_BackupPath() As String
			Get
				Return Me._cfg_BackupPath
			End Get
			Set
				If (String.Equals(Me._cfg_BackupPath, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_BackupPath = value
					Me.SendPropertyChanged("cfg_BackupPath")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BackupTemp", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>
		Public Property cfg_BackupTemp() As String
			Get
				Return Me._cfg_BackupTemp
			End Get
			Set
				If (String.Equals(Me._cfg_BackupTemp, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_BackupTemp = value
					Me.SendPropertyChanged("cfg_BackupTemp")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BackupComprimeren", DbType:="Bit NOT NULL")>
		Public Property cfg_BackupComprimeren() As Boolean
			Get
				Return Me._cfg_BackupComprimeren
			End Get
			Set
				If (Me._cfg_BackupComprimeren<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BackupComprimeren = value
					Me.SendPropertyChanged("cfg_BackupComprimeren")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_StandaardPathDoc", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>
		Public Property cfg_StandaardPathDoc() As String
			Get
				Return Me._cfg_StandaardPathDoc
			End Get
			Set
				If (String.Equals(Me._cfg_StandaardPathDoc, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_StandaardPathDoc = value
					Me.SendPropertyChanged("cfg_StandaardPathDoc")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ExactMod", DbType:="Bit NOT NULL")>
		Public Property cfg_ExactMod() As Boolean
			Get
				Return Me._cfg_ExactMod
			End Get
			Set
				If (Me._cfg_ExactMod<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ExactMod = value
					Me.SendPropertyChanged("cfg_ExactMod")
				End If
			End Set
		End Property

		''' <summary>
		''' Nullable DateTime column without NOT NULL. The class never sets these stamps itself;
		''' they change only when a caller assigns them or a loaded row supplies them.
		''' </summary>
		<Column(Storage:="_TmsUpdate", DbType:="DateTime")>
		Public Property TmsUpdate() As Nullable(Of Date)
			Get
				Return Me._TmsUpdate
			End Get
			Set
				' Nullable.Equals is used because VB's <> on two Nullable(Of Date) values yields
				' Nothing when either side is empty, and an If treats Nothing as False. With <>, a
				' change from Nothing to a date would be missed. Equals returns True for two empty
				' values and False for empty versus a date, so that change is caught.
				If (Me._TmsUpdate.Equals(value)=false) Then
					Me.SendPropertyChanging
					Me._TmsUpdate = value
					Me.SendPropertyChanged("TmsUpdate")
				End If
			End Set
		End Property

		<Column(Storage:="_TmsCreate", DbType:="DateTime")>
		Public Property TmsCreate() As Nullable(Of Date)
			Get
				Return Me._TmsCreate
			End Get
			Set
				If (Me._TmsCreate.Equals(value)=false) Then
					Me.SendPropertyChanging
					Me._TmsCreate = value
					Me.SendPropertyChanged("TmsCreate")
				End If
			End Set
		End Property

		''' <summary>
		''' SmallInt that allows NULL, exposed as Nullable(Of Short). When a value is present, it
		''' has the same range as the other Short columns.
		''' </summary>
		<Column(Storage:="_Uid", DbType:="SmallInt")>
		Public Property Uid() As Nullable(Of Short)
			Get
				Return Me._Uid
			End Get
			Set
				' With the same Equals test, Nothing to 0 counts as a change, since an empty
				' Nullable does not equal one holding 0.
				If (Me._Uid.Equals(value)=false) Then
					Me.SendPropertyChanging
					Me._Uid = value
					Me.SendPropertyChanged("Uid")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BackupMelding", DbType:="Bit NOT NULL")>
		Public Property cfg_BackupMelding() As Boolean
			Get
				Return Me._cfg_BackupMelding
			End Get
			Set
				If (Me._cfg_BackupMelding<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BackupMelding = value
					Me.SendPropertyChanged("cfg_BackupMelding")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ExportBest", DbType:="Bit NOT NULL")>
		Public Property cfg_ExportBest() As Boolean
			Get
				Return Me._cfg_ExportBest
			End Get
			Set
				If (Me._cfg_ExportBest<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ExportBest = value
					Me.SendPropertyChanged("cfg_ExportBest")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ExportPath", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>
		Public Property cfg_ExportPath() As String
			Get
				Return Me._cfg_ExportPath
			End Get
			Set
				If (String.Equals(Me._cfg_ExportPath, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_ExportPath = value
					Me.SendPropertyChanged("cfg_ExportPath")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BTWPeriode", DbType:="SmallInt NOT NULL")>
		Public Property cfg_BTWPeriode() As Short
			Get
				Return Me._cfg_BTWPeriode
			End Get
			Set
				If (Me._cfg_BTWPeriode<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BTWPeriode = value
					Me.SendPropertyChanged("cfg_BTWPeriode")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_KlantnrInterneFakturatie", DbType:="Int NOT NULL")>
		Public Property cfg_KlantnrInterneFakturatie() As Integer
			Get
				Return Me._cfg_KlantnrInterneFakturatie
			End Get
			Set
				If (Me._cfg_KlantnrInterneFakturatie<> value) Then
					Me.SendPropertyChanging
					Me._cfg_KlantnrInterneFakturatie = value
					Me.SendPropertyChanged("cfg_KlantnrInterneFakturatie")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_TijdInWoVerplicht", DbType:="Bit NOT NULL")>
		Public Property cfg_TijdInWoVerplicht() As Boolean
			Get
				Return Me._cfg_TijdInWoVerplicht
			End Get
			Set
				If (Me._cfg_TijdInWoVerplicht<> value) Then
					Me.SendPropertyChanging
					Me._cfg_TijdInWoVerplicht = value
					Me.SendPropertyChanged("cfg_TijdInWoVerplicht")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_SluitbPerMutDatum", DbType:="Bit NOT NULL")>
		Public Property cfg_SluitbPerMutDatum() As Boolean
			Get
				Return Me._cfg_SluitbPerMutDatum
			End Get
			Set
				If (Me._cfg_SluitbPerMutDatum<> value) Then
					Me.SendPropertyChanging
					Me._cfg_SluitbPerMutDatum = value
					Me.SendPropertyChanged("cfg_SluitbPerMutDatum")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ResumeBoekingsverslag", DbType:="Bit NOT NULL")>
		Public Property cfg_ResumeBoekingsverslag() As Boolean
			Get
				Return Me._cfg_ResumeBoekingsverslag
			End Get
			Set
				If (Me._cfg_ResumeBoekingsverslag<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ResumeBoekingsverslag = value
					Me.SendPropertyChanged("cfg_ResumeBoekingsverslag")
				End If
			End Set
		End Property

		''' <summary>
		''' VarChar(100) NOT NULL, compared ordinally like the backup, export and document paths.
		''' </summary>
		<Column(Storage:="_cfg_ClieopPath", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>
		Public Property cfg_ClieopPath() As String
			Get
				Return Me._cfg_ClieopPath
			End Get
			Set
				If (String.Equals(Me._cfg_ClieopPath, value)=false) Then
					Me.SendPropertyChanging
					Me._cfg_ClieopPath = value
					Me.SendPropertyChanged("cfg_ClieopPath")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_ClieopTestmodus", DbType:="Bit NOT NULL")>
		Public Property cfg_ClieopTestmodus() As Boolean
			Get
				Return Me._cfg_ClieopTestmodus
			End Get
			Set
				If (Me._cfg_ClieopTestmodus<> value) Then
					Me.SendPropertyChanging
					Me._cfg_ClieopTestmodus = value
					Me.SendPropertyChanged("cfg_ClieopTestmodus")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BetaalBestandSelectieKnopPerLev", DbType:="Bit NOT NULL")>
		Public Property cfg_BetaalBestandSelectieKnopPerLev() As Boolean
			Get
				Return Me._cfg_BetaalBestandSelectieKnopPerLev
			End Get
			Set
				If (Me._cfg_BetaalBestandSelectieKnopPerLev<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BetaalBestandSelectieKnopPerLev = value
					Me.SendPropertyChanged("cfg_BetaalBestandSelectieKnopPerLev")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_BetaalBestandVervallenSelecteren", DbType:="Bit NOT NULL")>
		Public Property cfg_BetaalBestandVervallenSelecteren() As Boolean
			Get
				Return Me._cfg_BetaalBestandVervallenSelecteren
			End Get
			Set
				If (Me._cfg_BetaalBestandVervallenSelecteren<> value) Then
					Me.SendPropertyChanging
					Me._cfg_BetaalBestandVervallenSelecteren = value
					Me.SendPropertyChanged("cfg_BetaalBestandVervallenSelecteren")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_InkoopMargeSysteemVerplicht", DbType:="Bit NOT NULL")>
		Public Property cfg_InkoopMargeSysteemVerplicht() As Boolean
			Get
				Return Me._cfg_InkoopMargeSysteemVerplicht
			End Get
			Set
				If (Me._cfg_InkoopMargeSysteemVerplicht<> value) Then
					Me.SendPropertyChanging
					Me._cfg_InkoopMargeSysteemVerplicht = value
					Me.SendPropertyChanged("cfg_InkoopMargeSysteemVerplicht")
				End If
			End Set
		End Property

		''' <summary>
		''' Int NOT NULL. The mapping declares no unit, and the class does no range check, so zero
		''' or negative values pass through to the database.
		''' </summary>
		<Column(Storage:="_cfg_PlanningPeriode", DbType:="Int NOT NULL")>
		Public Property cfg_PlanningPeriode() As Integer
			Get
				Return Me._cfg_PlanningPeriode
			End Get
			Set
				If (Me._cfg_PlanningPeriode<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningPeriode = value
					Me.SendPropertyChanged("cfg_PlanningPeriode")
				End If
			End Set
		End Property

		''' <summary>
		''' SQL Server's datetime stores time to about 1/300 of a second. A value written and read
		''' back can therefore differ by a few milliseconds from what was assigned.
		''' </summary>
		<Column(Storage:="_cfg_PlanningStartTijd", DbType:="DateTime NOT NULL")>
		Public Property cfg_PlanningStartTijd() As Date
			Get
				Return Me._cfg_PlanningStartTijd
			End Get
			Set
				' Date's <> compares ticks only. A value that differs only in Kind is not treated
				' as a change, while any tick difference is.
				If (Me._cfg_PlanningStartTijd<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningStartTijd = value
					Me.SendPropertyChanged("cfg_PlanningStartTijd")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_PlanningEindTijd", DbType:="DateTime NOT NULL")>
		Public Property cfg_PlanningEindTijd() As Date
			Get
				Return Me._cfg_PlanningEindTijd
			End Get
			Set
				If (Me._cfg_PlanningEindTijd<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningEindTijd = value
					Me.SendPropertyChanged("cfg_PlanningEindTijd")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_PlanningDuur", DbType:="Int NOT NULL")>
		Public Property cfg_PlanningDuur() As Integer
			Get
				Return Me._cfg_PlanningDuur
			End Get
			Set
				If (Me._cfg_PlanningDuur<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningDuur = value
					Me.SendPropertyChanged("cfg_PlanningDuur")
				End If
			End Set
		End Property

		<Column(Storage:="_cfg_PlanningOverboekControle", DbType:="Bit NOT NULL")>
		Public Property cfg_PlanningOverboekControle() As Boolean
			Get
				Return Me._cfg_PlanningOverboekControle
			End Get
			Set
				If (Me._cfg_PlanningOverboekControle<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningOverboekControle = value
					Me.SendPropertyChanged("cfg_PlanningOverboekControle")
				End If
			End Set
		End Property

		''' <summary>
		''' This is the last mapped column. Adding a column means adding a field, a Column attribute
		''' naming that field as Storage, and a setter that keeps the same changing, assign, changed
		''' order.
		''' </summary>
		<Column(Storage:="_cfg_PlanningRefreshTime", DbType:="Int NOT NULL")>
		Public Property cfg_PlanningRefreshTime() As Integer
			Get
				Return Me._cfg_PlanningRefreshTime
			End Get
			Set
				If (Me._cfg_PlanningRefreshTime<> value) Then
					Me.SendPropertyChanging
					Me._cfg_PlanningRefreshTime = value
					Me.SendPropertyChanged("cfg_PlanningRefreshTime")
				End If
			End Set
		End Property

		''' <summary>
		''' Declared with Implements, so code that holds the entity as INotifyPropertyChanging, as
		''' the DataContext does, subscribes to this event.
		''' </summary>
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

		''' <summary>
		''' Raised after each effective change with the property name. Data bindings and other
		''' observers use it to refresh.
		''' </summary>
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

		''' <summary>
		''' Overridable, so a derived class can add behaviour around the pre-change notice. An
		''' override that does not call this base method stops the event, and the tracker then never
		''' learns that the entity changed.
		''' </summary>
		Protected Overridable Sub SendPropertyChanging()

			' PropertyChangingEvent is the hidden delegate field VB generates for the
			' PropertyChanging event. It is Nothing until the first handler is added, so nothing
			' is raised on an entity that nobody watches, such as one created but not yet attached
			' to a DataContext.
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then

				' Passes the shared args instead of a new object, so raising this event allocates
				' nothing per change.
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)

			End If

		End Sub

		''' <summary>
		''' Follows the same overriding rule as SendPropertyChanging. propertyName is passed through
		''' unchecked, so a wrong string reaches listeners unchanged.
		''' </summary>
		Protected Overridable Sub SendPropertyChanged(propertyName As [String])

			' Checking the hidden delegate field first means the args object below is created only
			' when a handler exists.
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then

				' A new args object is created for each raise, unlike the changing path, because
				' each one carries the name of the property that changed.
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))

			End If

		End Sub

	End Class

End Namespace
