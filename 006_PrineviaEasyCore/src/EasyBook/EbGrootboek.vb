' Holds one ledger account as plain properties mirroring a table row, together with shared methods
' that read, search, delete and save accounts through SQL commands on the context's connection
' string. Single-row reads share GetDatarowById, and every object built from a row is filled by
' FillByDatarow. The Is… properties compare the account number with configured ledger numbers on
' every access. Save sends all fields plus the context's employee number to the command named
' "EbGrootboekSave".
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbGrootboek
    Inherits EbObject

    Private m_Grootboeknr As Integer
    ''' <summary>
    ''' Only Omschrijving starts as an empty string; the other strings stay Nothing until set or
    ''' filled.
    ''' </summary>
    Private m_Omschrijving As String = String.Empty
    Private m_VerkorteOmschrijving As String
    Private m_BalansOfWinstVerlies As EbGrootboekSoortrekening
    Private m_kostenplaatsVerplicht As Boolean
    Private m_HandmatigBoeken As Boolean
    Private m_Rubriek As Integer
    Private m_Actief As Boolean
    Private m_btwRubriek As String

    Public Property Grootboeknr() As Integer
        Get
            Return m_Grootboeknr
        End Get
        Set(ByVal value As Integer)
            m_Grootboeknr = value
        End Set
    End Property
    Public Property Omschrijving() As String
        Get
            Return m_Omschrijving
        End Get
        Set(ByVal value As String)
            m_Omschrijving = value
        End Set
    End Property
    Public Property VerkorteOmschrijving() As String
        Get
            Return m_VerkorteOmschrijving
        End Get
        Set(ByVal value As String)
            m_VerkorteOmschrijving = value
        End Set
    End Property
    Public Property BalansOfWinstVerlies() As EbGrootboekSoortrekening
        Get
            Return m_BalansOfWinstVerlies
        End Get
        Set(ByVal value As EbGrootboekSoortrekening)
            m_BalansOfWinstVerlies = value
        End Set
    End Property
    Public Property KostenplaatsVerplicht() As Boolean
        Get
            Return m_kostenplaatsVerplicht
        End Get
        Set(ByVal value As Boolean)
            m_kostenplaatsVerplicht = value
        End Set
    End Property
    Public Property HandmatigBoeken() As Boolean
        Get
            Return m_HandmatigBoeken
        End Get
        Set(ByVal value As Boolean)
            m_HandmatigBoeken = value
        End Set
    End Property
    Public Property Rubriek() As Integer
        Get
            Return m_Rubriek
        End Get
        Set(ByVal value As Integer)
            m_Rubriek = value
        End Set
    End Property
    Public Property Actief() As Boolean
        Get
            Return m_Actief
        End Get
        Set(ByVal value As Boolean)
            m_Actief = value
        End Set
    End Property
    Public Property BtwRubriek() As String
        Get
            Return m_btwRubriek
        End Get
        Set(ByVal value As String)
            m_btwRubriek = value
        End Set
    End Property

    ''' <summary>
    ''' The configuration is looked up on each read, so a configuration change is seen immediately.
    ''' A missing setting yields False. Example: configured value 1600 and Grootboeknr 1600 give
    ''' True.
    ''' </summary>
    Public ReadOnly Property IsCrediteuren As Boolean
        Get
            Dim cred As EbConfiguratie = EbConfiguratie.GetWaarde(Me.Context, EbConfiguratieOptie.GrootboekCrediteuren)
            If cred Is Nothing Then
                Return False
            End If
            Return cred.ToInt = m_Grootboeknr
        End Get
    End Property

    Public ReadOnly Property IsDebiteuren As Boolean
        Get
            Dim deb As EbConfiguratie = EbConfiguratie.GetWaarde(Me.Context, EbConfiguratieOptie.GrootboekDebiteuren)
            If deb Is Nothing Then
                Return False
            End If
            Return deb.ToInt = m_Grootboeknr
        End Get
    End Property

    ''' <summary>
    ''' EbGoederenOntvangst credits the same configured ledger, so this property is True for the
    ''' account those journal lines are posted to.
    ''' </summary>
    Public ReadOnly Property IsTeOntvangenInkoopFacturen As Boolean
        Get
            Dim deb As EbConfiguratie = EbConfiguratie.GetWaarde(Me.Context, EbConfiguratieOptie.GrootboekTeOntvangenInkoopFacturen)
            If deb Is Nothing Then
                Return False
            End If
            Return deb.ToInt = m_Grootboeknr
        End Get
    End Property

    Public Sub New(context As EbContext)
        MyBase.New(context)
    End Sub
    ''' <summary>
    ''' A Nothing row gives an object with default values, matching the parameterless constructor.
    ''' </summary>
    Public Sub New(context As EbContext, dr As DataRow)
        MyBase.New(context)

        FillByDatarow(dr)
    End Sub

    ''' <summary>
    ''' Goes through the property setters. Each column must exist and be non-null for the implicit
    ''' conversions, and BalansOfWinstVerlies is cast from the stored number into the enum.
    ''' </summary>
    Private Sub FillByDatarow(ByVal dr As DataRow)
        If dr IsNot Nothing Then
            Me.Grootboeknr = dr("Grootboeknr")
            Me.Omschrijving = dr("Omschrijving")
            Me.VerkorteOmschrijving = dr("VerkorteOmschrijving")
            Me.BalansOfWinstVerlies = dr("BalansOfWinstVerlies")
            Me.KostenplaatsVerplicht = dr("KostenplaatsVerplicht")
            Me.HandmatigBoeken = dr("HandmatigBoeken")
            Me.Rubriek = dr("Rubriek")
            Me.Actief = dr("Actief")
            Me.BtwRubriek = dr("BtwRubriek")
        End If
    End Sub

    ''' <summary>
    ''' Callers treat a Nothing result as "no such account".
    ''' </summary>
    Private Shared Function GetDatarowById(context As EbContext, grootboeknr As Integer) As DataRow
        Dim sqlcmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbGrootboekById, False, context.ConnectionString)
        sqlcmd.AddSqlParameter("@grootboeknr", grootboeknr)
        Return sqlcmd.GetFirstDataRow
    End Function

    Private Shared Function GetDatatableByZoekString(context As EbContext, zoekString As String, alleenHandmatigTeBoeken As Boolean) As DataTable
        Dim sqlcmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbGrootboek, False, context.ConnectionString)
        sqlcmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))
        ' Passes 1 when only manually bookable accounts are wanted and -1 otherwise; IIf returns
        ' Object, hence the CInt.
        sqlcmd.AddSqlParameter("@handmatigboeken", CInt(IIf(alleenHandmatigTeBoeken, 1, -1)))
        Return sqlcmd.GetDataTable
    End Function

    ''' <summary>
    ''' Returns whatever the command's ExecuteNonQuery reports; the in-memory objects are not
    ''' touched.
    ''' </summary>
    Public Shared Function Delete(context As EbContext, grootboeknr As Integer) As Integer
        Dim sqlcmd As New ExtSqlCommand(My.Resources.SqlStatements.DeleteEbGrootboekById, False, context.ConnectionString)
        sqlcmd.AddSqlParameter("@grootboeknr", grootboeknr)
        Return sqlcmd.ExecuteNonQuery
    End Function

    ''' <summary>
    ''' Runs the full by-id query and discards the row, keeping only whether one was found.
    ''' </summary>
    Public Shared Function Exists(context As EbContext, grootboeknr As Integer) As Boolean
        Return GetDatarowById(context, grootboeknr) IsNot Nothing
    End Function

    ''' <summary>
    ''' Each returned row becomes a new object; no rows gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function Find(context As EbContext, zoekString As String, Optional alleenHandmatigTeBoeken As Boolean = False) As BindingList(Of EbGrootboek)
        Dim results As New BindingList(Of EbGrootboek)

        Dim dt As DataTable = GetDatatableByZoekString(context, zoekString, alleenHandmatigTeBoeken)
        For Each dr As DataRow In dt.Rows
            Dim item As New EbGrootboek(context, dr)
            results.Add(item)
        Next

        Return results
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches, so callers must check before use.
    ''' </summary>
    Public Shared Function GetById(context As EbContext, grootboeknr As Integer) As EbGrootboek
        Dim dr As DataRow = GetDatarowById(context, grootboeknr)
        If dr IsNot Nothing Then
            Return New EbGrootboek(context, dr)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' String parameters are sent with fixed sizes (50, 12 and 2 characters), and the enum is sent
    ''' as its integer value. The employee number comes from the context, not from the item.
    ''' </summary>
    Public Shared Function Save(context As EbContext, item As EbGrootboek) As Integer
        Dim sqlcmd As New ExtSqlCommand("EbGrootboekSave", True, context.ConnectionString)
        sqlcmd.AddSqlParameter("@grootboeknr", item.Grootboeknr)
        sqlcmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, item.Omschrijving)
        sqlcmd.AddSqlParameter("@verkorteOmschrijving", SqlDbType.NVarChar, 12, item.VerkorteOmschrijving)
        sqlcmd.AddSqlParameter("@balansOfWinstVerlies", CInt(item.BalansOfWinstVerlies))
        sqlcmd.AddSqlParameter("@KostenplaatsVerplicht", item.KostenplaatsVerplicht)
        sqlcmd.AddSqlParameter("@handmatigBoeken", item.HandmatigBoeken)
        sqlcmd.AddSqlParameter("@rubriek", item.Rubriek)
        sqlcmd.AddSqlParameter("@actief", item.Actief)
        sqlcmd.AddSqlParameter("@btwRubriek", SqlDbType.VarChar, 2, item.BtwRubriek)
        sqlcmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
        Return sqlcmd.ExecuteNonQuery
    End Function
End Class
End Namespace
