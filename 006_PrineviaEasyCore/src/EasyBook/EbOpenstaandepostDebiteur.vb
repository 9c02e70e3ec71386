' Models one outstanding customer invoice with its amounts and loads such invoices from the
' database into BindingList collections. Each result row passes through FillByDatarow, which
' stores the columns and computes the amounts already paid. The shared functions pick the query by
' debtor (optionally limited by the definitive flag and a start date), by internal invoice number,
' or by free-text search, and wrap each row in a new instance. Only BetalingNu can be set from
' outside, and it raises PropertyChanged so bound controls can edit the current payment. EqualsKey
' and FilterByKey match lines on InternFactuurnr.
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbOpenstaandepostDebiteur
    Inherits EbObject
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Stays -1 until a row is loaded. An instance built without data, or from a payment number
    ''' that matched nothing, is therefore recognisable and shares its key with every other empty
    ''' instance.
    ''' </summary>
    Private m_internFactuurnr As Integer = -1
    Private m_filiaalnr As Integer
    Private m_debiteurnr As Integer
    Private m_factuurnr As Integer
    Private m_nulFactuur As Boolean
    Private m_factuurdatum As DateTime
    Private m_betaaltermijn As Integer
    Private m_factuurBedrag As Decimal
    Private m_reedsBetaaldDefinitief As Decimal
    Private m_reedsBetaaldNietDefinitief As Decimal
    Private m_openstaandBedragDefinitief As Decimal
    Private m_openstaandBedragNietDefinitief As Decimal
    Private m_betalingNu As Decimal

    ''' <summary>
    ''' Set only through the constructor that takes a relation, which Find uses when debtor data is
    ''' requested; otherwise Nothing.
    ''' </summary>
    Private m_debiteur As EbRelatie


    Public ReadOnly Property InternFactuurnr As Integer
        Get
            Return m_internFactuurnr
        End Get
    End Property

    Public ReadOnly Property Filiaalnr As Integer
        Get
            Return m_filiaalnr
        End Get
    End Property

    Public ReadOnly Property Debiteurnr As Integer
        Get
            Return m_debiteurnr
        End Get
    End Property

    Public ReadOnly Property Factuurnr As Integer
        Get
            Return m_factuurnr
        End Get
    End Property

    Public ReadOnly Property NulFactuur As Boolean
        Get
            Return m_nulFactuur
        End Get
    End Property

    Public ReadOnly Property Factuurdatum As Date
        Get
            Return m_factuurdatum
        End Get
    End Property

    Public ReadOnly Property Betaaltermijn As Integer
        Get
            Return m_betaaltermijn
        End Get
    End Property

    Public ReadOnly Property FactuurBedrag As Decimal
        Get
            Return m_factuurBedrag
        End Get
    End Property

    Public ReadOnly Property ReedsBetaaldDefinitief As Decimal
        Get
            Return m_reedsBetaaldDefinitief
        End Get
    End Property

    Public ReadOnly Property ReedsBetaaldNietDefinitief As Decimal
        Get
            Return m_reedsBetaaldNietDefinitief
        End Get
    End Property

    Public ReadOnly Property OpenstaandBedragDefinitief As Decimal
        Get
            Return m_openstaandBedragDefinitief
        End Get
    End Property

    Public ReadOnly Property OpenstaandBedragNietDefinitief As Decimal
        Get
            Return m_openstaandBedragNietDefinitief
        End Get
    End Property

    ''' <summary>
    ''' Every assignment raises PropertyChanged, including ones that keep the same value.
    ''' </summary>
    Public Property BetalingNu As Decimal
        Get
            Return m_betalingNu
        End Get
        Set(ByVal value As Decimal)
            m_betalingNu = value
            NotifyPropertyChanged("BetalingNu")
        End Set
    End Property

    Public ReadOnly Property Debiteur As EbRelatie
        Get
            Return m_debiteur
        End Get
    End Property


    Public Sub New(ByVal context As EbContext)
        MyBase.New(context)
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal dr As DataRow)
        MyBase.New(context)
        FillByDatarow(dr)
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal dr As DataRow, ByVal debiteur As EbRelatie)
        MyBase.New(context)
        FillByDatarow(dr)
        m_debiteur = debiteur
    End Sub

    ''' <summary>
    ''' Fetches the line belonging to a payment number and starts BetalingNu from that row's
    ''' BedragBetaald column. Without a matching row, all fields keep their defaults.
    ''' </summary>
    Public Sub New(ByVal context As EbContext, ByVal betalingnr As Integer)
        MyBase.New(context)

        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbOpenstaandepostDebiteurByBetalingnr) With {
            .ConnectionString = context.ConnectionString
        }
        cmd.AddSqlParameter("@betalingnr", betalingnr)

        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            FillByDatarow(dr)

            m_betalingNu = CType(dr("BedragBetaald"), Decimal)
        End If
    End Sub


    ''' <summary>
    ''' The branch number comes from the context, the flag is sent as an integer, and a datumVan
    ''' equal to EbShared.OPTIONAL_DATE becomes a NULL parameter. Each row becomes an instance with
    ''' no debtor attached, and no rows gives an empty list.
    ''' </summary>
    Private Shared Function GetOpenstaandePostenIntern(ByVal context As EbContext,
                                                       ByVal debiteurnr As Integer,
                                                       ByVal definitief As SByte,
                                                       ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostDebiteur)

        Dim retValue As New BindingList(Of EbOpenstaandepostDebiteur)

        Dim cmd As New ExtSqlCommand("EbDebiteurenGetOpenstaandePosten", True, context.ConnectionString)
        cmd.AddSqlParameter("@filiaalnr", context.Filiaalnr)
        cmd.AddSqlParameter("@debiteurnr", debiteurnr)
        cmd.AddSqlParameter("@alleenDefinitief", CInt(definitief))

        ' Declaring DateTime with size 8 keeps the parameter typed when DBNull is assigned.
        Dim param As New SqlClient.SqlParameter("@datumVan", SqlDbType.DateTime, 8)
        If datumVan = EbShared.OPTIONAL_DATE Then
            param.Value = DBNull.Value
        Else
            param.Value = datumVan
        End If
        cmd.Parameters.Add(param)

        Dim dt As DataTable = cmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            retValue.Add(New EbOpenstaandepostDebiteur(context, dr))
        Next

        Return retValue
    End Function

    ''' <summary>
    ''' Direct casts mean a NULL in any read column throws InvalidCastException. Passing Nothing is
    ''' ignored and leaves the defaults.
    ''' </summary>
    Private Sub FillByDatarow(ByVal dr As DataRow)
        If dr IsNot Nothing Then
            m_internFactuurnr = CType(dr("InternFactuurnr"), Integer)
            m_filiaalnr = CType(dr("Filiaalnr"), Integer)
            m_debiteurnr = CType(dr("Debiteurnr"), Integer)
            m_factuurnr = CType(dr("Factuurnr"), Integer)
            m_nulFactuur = CBool(CType(dr("Nulfactuur"), Int32))
            m_factuurdatum = CType(dr("Factuurdatum"), DateTime)
            m_betaaltermijn = CType(dr("Betaaltermijn"), Integer)
            m_factuurBedrag = CType(dr("Factuurbedrag"), Decimal)
            m_openstaandBedragDefinitief = CType(dr("OpenstaandBedragDefinitief"), Decimal)
            m_openstaandBedragNietDefinitief = CType(dr("OpenstaandBedragNietDefinitief"), Decimal)

            ' Example: Factuurbedrag 250 with OpenstaandBedragNietDefinitief 250 gives
            ' ReedsBetaaldNietDefinitief 0, nothing paid yet; an open amount of 0 gives the full
            ' 250.
            m_reedsBetaaldDefinitief = m_factuurBedrag - m_openstaandBedragDefinitief
            m_reedsBetaaldNietDefinitief = m_factuurBedrag - m_openstaandBedragNietDefinitief
        End If
    End Sub


    ''' <summary>
    ''' With no date argument the sentinel EbShared.OPTIONAL_DATE is forwarded, which the worker
    ''' turns into NULL.
    ''' </summary>
    Public Shared Function GetOpenstaandePosten(ByVal context As EbContext, ByVal debiteurnr As Integer, ByVal definitief As Boolean) As BindingList(Of EbOpenstaandepostDebiteur)
        Return GetOpenstaandePostenIntern(context, debiteurnr, CType(definitief, SByte), EbShared.OPTIONAL_DATE)
    End Function

    Public Shared Function GetOpenstaandePosten(ByVal context As EbContext, ByVal debiteurnr As Integer, ByVal definitief As Boolean, ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostDebiteur)
        Return GetOpenstaandePostenIntern(context, debiteurnr, CType(definitief, SByte), datumVan)
    End Function

    ''' <summary>
    ''' Passes -1 as the flag value directly; supply EbShared.OPTIONAL_DATE as datumVan to send no
    ''' start date.
    ''' </summary>
    Public Shared Function GetAllePosten(ByVal context As EbContext, ByVal debiteurnr As Integer, ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostDebiteur)
        Return GetOpenstaandePostenIntern(context, debiteurnr, -1, datumVan)
    End Function

    ''' <summary>
    ''' Yields Nothing if the query returns no row; otherwise builds the line from the first row
    ''' only.
    ''' </summary>
    Public Shared Function GetPostByInternFactuurnr(ByVal context As EbContext, ByVal internfactuurnr As Integer) As EbOpenstaandepostDebiteur
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbOpenstaandepostDebiteurByInternFactuurnr, False, context.ConnectionString)
        cmd.AddSqlParameter("@internfactuurnr", internfactuurnr)

        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            Return New EbOpenstaandepostDebiteur(context, dr)
        End If
        Return Nothing
    End Function

    Public Shared Function Find(ByVal context As EbContext, ByVal zoekString As String, Optional bindDebiteurGegevens As Boolean = False) As BindingList(Of EbOpenstaandepostDebiteur)
        Dim retValue As New BindingList(Of EbOpenstaandepostDebiteur)

        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbOpenstaandepostDebiteur, False, context.ConnectionString)
        ' The % on each side lets the term match anywhere when it is used in a LIKE comparison.
        cmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))

        Dim debiteuren As Dictionary(Of Integer, EbRelatie) = Nothing

        Dim dt As DataTable = cmd.GetDataTable

        ' Each debtor number is gathered once, so GetDebiteuren can load all relations in a single
        ' call before the posts are built.
        If bindDebiteurGegevens Then
            'Haal eerst de debiteuren op om aan de posten te koppelen
            Dim debiteurenToRead As New List(Of Integer)
            For Each dr As DataRow In dt.Rows
                If Not debiteurenToRead.Contains(CType(dr("Debiteurnr"), Integer)) Then debiteurenToRead.Add(CType(dr("Debiteurnr"), Integer))
            Next
            debiteuren = EbRelatie.GetDebiteuren(context, debiteurenToRead)
        End If

        For Each dr As DataRow In dt.Rows
            If bindDebiteurGegevens Then
                ' The dictionary lookup throws KeyNotFoundException when a row's debtor number has
                ' no entry in the result of GetDebiteuren.
                retValue.Add(New EbOpenstaandepostDebiteur(context, dr, debiteuren.Item(CType(dr("Debiteurnr"), Integer))))
            Else
                retValue.Add(New EbOpenstaandepostDebiteur(context, dr))
            End If
        Next

        Return retValue
    End Function


    ''' <summary>
    ''' Identity is InternFactuurnr alone; post must not be Nothing.
    ''' </summary>
    Public Function EqualsKey(ByVal post As EbOpenstaandepostDebiteur) As Boolean
        Return post.InternFactuurnr = Me.InternFactuurnr
    End Function

    ''' <summary>
    ''' Collects from posten, in order, every instance with the same InternFactuurnr as this one.
    ''' The returned list is new, but it holds the original objects.
    ''' </summary>
    Public Function FilterByKey(ByVal posten As BindingList(Of EbOpenstaandepostDebiteur)) As BindingList(Of EbOpenstaandepostDebiteur)
        Dim retValue As New BindingList(Of EbOpenstaandepostDebiteur)

        For Each post As EbOpenstaandepostDebiteur In posten
            If EqualsKey(post) Then
                retValue.Add(post)
            End If
        Next

        Return retValue
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

End Class
End Namespace
