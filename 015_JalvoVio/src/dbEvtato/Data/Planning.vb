Imports System.Data.Linq.Mapping

Namespace dbEvtato.Data

    ''' <summary>
    ''' A LINQ to SQL mapping: each property marked Column maps to the column of the same name in
    ''' the table.
    ''' </summary>
    <Table(Name:="dbo.PlanningAfspraak")>
    Public Class PlanningAfspraak
        ''' <summary>
        ''' The database assigns the ID; after an insert is submitted, AutoSync.OnInsert reads the
        ''' new value back into this property, so a new object can leave it at 0.
        ''' </summary>
        <Column(DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
        Public Property pa_AfspraakID As Integer
        <Column(DbType:="Int NOT NULL")> Public Property pa_Filiaal As Integer
        ''' <summary>
        ''' TinyInt maps to Byte, so values are limited to 0 to 255.
        ''' </summary>
        <Column(DbType:="TinyInt NOT NULL")> Public Property pa_Afgehandeld As Byte
        <Column(DbType:="Int NOT NULL")> Public Property pa_Werkordernr As Integer
        <Column(DbType:="Int NOT NULL")> Public Property pa_Activiteitnr As Integer
        <Column(DbType:="DateTime NOT NULL")> Public Property pa_StartTijd As Date
        <Column(DbType:="Int NOT NULL")> Public Property pa_TijdsDuur As Integer
        <Column(DbType:="Int NOT NULL")> Public Property pa_HerhalingID As Integer
        ''' <summary>
        ''' The "" default keeps a new row from sending Nothing to this NOT NULL column.
        ''' </summary>
        <Column(DbType:="NVarChar(500) NOT NULL", CanBeNull:=False)> Public Property pa_Opmerking As String = ""
        ''' <summary>
        ''' Nothing here is stored as NULL.
        ''' </summary>
        <Column(DbType:="DateTime")> Public Property pa_Lock As Date?
    End Class

    ''' <summary>Read-only: one row per appointment and mechanic (MonteurID 0 without one).</summary>
    <Table(Name:="dbo.View_PlanningAfspraak")>
    Public Class View_PlanningAfspraak
        ''' <summary>
        ''' No column is marked IsPrimaryKey, so LINQ to SQL can query these rows but cannot submit
        ''' changes to them.
        ''' </summary>
        <Column(DbType:="Int NOT NULL")> Public Property vpa_AfspraakID As Integer
        <Column(DbType:="Int NOT NULL")> Public Property vpa_Filiaalnr As Integer
        <Column(DbType:="TinyInt NOT NULL")> Public Property vpa_Afgehandeld As Byte
        <Column(DbType:="Int NOT NULL")> Public Property vpa_Werkordernr As Integer
        <Column(DbType:="DateTime NOT NULL")> Public Property vpa_StartTijd As Date
        <Column(DbType:="Int NOT NULL")> Public Property vpa_Tijdsduur As Integer
        ''' <summary>
        ''' Unlike the start time and duration, the end time may be NULL and arrives as Nothing.
        ''' </summary>
        <Column(DbType:="DateTime")> Public Property vpa_EindTijd As Date?
        <Column(DbType:="NVarChar(500)")> Public Property vpa_OpmerkingAlgemeen As String
        ''' <summary>
        ''' VarChar is non-Unicode, while the general remark above is NVarChar.
        ''' </summary>
        <Column(DbType:="VarChar(500)")> Public Property vpa_OpmerkingMonteur As String
        <Column(DbType:="Int NOT NULL")> Public Property vpa_MonteurID As Integer
        <Column(DbType:="VarChar(50)")> Public Property vpa_MonteurNaam As String
        <Column(DbType:="Int NOT NULL")> Public Property vpa_HerhalingID As Integer
        <Column(DbType:="VarChar(20)")> Public Property vpa_Kenteken As String
        <Column(DbType:="VarChar(50)")> Public Property vpa_Klantnaam As String
        ''' <summary>
        ''' Nullable in this view, so rows without an activity read as Nothing.
        ''' </summary>
        <Column(DbType:="Int")> Public Property vpa_ActiviteitID As Integer?
        <Column(DbType:="DateTime")> Public Property vpa_Lock As Date?
    End Class

    <Table(Name:="dbo.PlanningHerhaling")>
    Public Class PlanningHerhaling
        ''' <summary>
        ''' The ID is generated by the database and synced back on insert, as with PlanningAfspraak.
        ''' </summary>
        <Column(DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
        Public Property her_HerhaalID As Integer
        <Column(DbType:="TinyInt NOT NULL")> Public Property her_PerPeriode As Byte
        ''' <summary>
        ''' SmallInt maps to Short, with a range of -32768 to 32767.
        ''' </summary>
        <Column(DbType:="SmallInt NOT NULL")> Public Property her_Periode As Short
        ''' <summary>
        ''' There is one Bit flag per weekday, each mapped to a Boolean that cannot be NULL.
        ''' </summary>
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpMaandag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpDinsdag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpWoensdag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpDonderdag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpVrijdag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpZaterdag As Boolean
        <Column(DbType:="Bit NOT NULL")> Public Property her_OpZondag As Boolean
        <Column(DbType:="TinyInt NOT NULL")> Public Property her_IedereZoveelste As Byte
        <Column(DbType:="DateTime NOT NULL")> Public Property her_EindDatum As Date
    End Class

    <Table(Name:="dbo.PlanningActiviteit")>
    Public Class PlanningActiviteit
        <Column(DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)>
        Public Property pact_ActiviteitID As Integer
        ''' <summary>
        ''' The "" defaults keep these NOT NULL text columns from receiving Nothing on insert.
        ''' </summary>
        <Column(DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> Public Property pact_Naam As String = ""
        <Column(DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> Public Property pact_Omschrijving As String = ""
        <Column(DbType:="Bit NOT NULL")> Public Property pact_Absentie As Boolean
    End Class

    <Table(Name:="dbo.Gebruikers")>
    Public Class Gebruikers
        ''' <summary>
        ''' The key is not database-generated, so the code must supply the ID on insert.
        ''' </summary>
        <Column(DbType:="Int NOT NULL", IsPrimaryKey:=True)> Public Property gebr_UserId As Integer
        ''' <summary>
        ''' CanBeNull is False but there is no default, so a new instance starts at Nothing and
        ''' needs a name before it is inserted.
        ''' </summary>
        <Column(DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> Public Property gebr_Naam As String
        <Column(DbType:="VarChar(100)")> Public Property gebr_VolledigeNaam As String
        <Column(DbType:="VarChar(20)")> Public Property gebr_Kleur As String
        <Column(DbType:="Bit NOT NULL")> Public Property gebr_Planbaar As Boolean
    End Class

    <Table(Name:="dbo.WerkOrderHeader")>
    Public Class WerkOrderHeader
        ''' <summary>
        ''' Together with woh_Ordernr this forms a composite key: a row is identified by the pair of
        ''' branch and order number.
        ''' </summary>
        <Column(DbType:="Int NOT NULL", IsPrimaryKey:=True)> Public Property woh_Filiaalnr As Integer
        <Column(DbType:="Int NOT NULL", IsPrimaryKey:=True)> Public Property woh_Ordernr As Integer
        <Column(DbType:="VarChar(20)")> Public Property woh_Kenteken As String
        <Column(DbType:="VarChar(50)")> Public Property woh_Klantnaam As String
    End Class

End Namespace
