' Represents one outstanding supplier invoice line and loads such lines from the database into
' BindingList collections for data binding. Every loading path passes a DataRow through
' FillByDatarow, which copies the stored columns and derives the already-paid amounts from them.
' Shared functions choose the query (by creditor with an optional date and definitive filter, by
' internal invoice number, or by free-text search) and build one instance per row. BetalingNu is
' the only writable value and raises PropertyChanged so a bound grid can edit the amount paid now.
' MergeBetalingen and FilterByKey then combine or select lines by InternFactuurnr.
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbOpenstaandepostCrediteur
    Inherits EbObject
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' -1 marks an instance that was never filled from a row. It stays -1 when a constructor gets
    ''' no row or the payment query finds nothing, and EqualsKey treats all such instances as equal.
    ''' </summary>
    Private m_internFactuurnr As Integer = -1
    Private m_filiaalnr As Integer
    Private m_crediteurnr As Integer
    Private m_factuurnrLeverancier As String
    Private m_nulfactuur As Boolean
    Private m_factuurdatum As DateTime
    Private m_betaaltermijn As Integer
    Private m_factuurBedrag As Decimal
    Private m_reedsBetaaldDefinitief As Decimal
    Private m_reedsBetaaldNietDefinitief As Decimal
    Private m_openstaandBedragDefinitief As Decimal
    Private m_openstaandBedragNietDefinitief As Decimal
    Private m_betalingNu As Decimal

    ''' <summary>
    ''' Filled only by the three-argument constructor, which Find uses when creditor data is
    ''' requested; every other path leaves it Nothing.
    ''' </summary>
    Private m_crediteur As EbRelatie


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

    Public ReadOnly Property Crediteurnr As Integer
        Get
            Return m_crediteurnr
        End Get
    End Property

    Public ReadOnly Property FactuurnrLeverancier As String
        Get
            Return m_factuurnrLeverancier
        End Get
    End Property

    Public ReadOnly Property Nulfactuur As Boolean
        Get
            Return m_nulfactuur
        End Get
    End Property

    Public ReadOnly Property Factuurdatum As DateTime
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
    ''' Raises PropertyChanged on every assignment, even when the value is unchanged, so bound
    ''' controls refresh after each edit.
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

    Public ReadOnly Property Crediteur As EbRelatie
        Get
            Return m_crediteur
        End Get
    End Property


    Public Sub New(ByVal context As EbContext)
        MyBase.New(context)
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal dr As DataRow)
        MyBase.New(context)
        FillByDatarow(dr)
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal dr As DataRow, ByVal crediteur As EbRelatie)
        MyBase.New(context)
        FillByDatarow(dr)
        m_crediteur = crediteur
    End Sub

    ''' <summary>
    ''' Loads the line linked to a payment number and presets BetalingNu to that payment's
    ''' BedragBetaald column. When the query returns no row the instance stays empty, with
    ''' InternFactuurnr -1 and BetalingNu 0.
    ''' </summary>
    Public Sub New(ByVal context As EbContext, ByVal betalingnr As Integer)
        MyBase.New(context)

        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbOpenstaandepostCrediteurByBetalingnr) With {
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
    ''' Shared worker for all creditor-list functions. The branch always comes from the context
    ''' rather than the caller, the flag is passed on as an integer, and the optional start date is
    ''' sent as NULL when it equals EbShared.OPTIONAL_DATE. Rows are built with the two-argument
    ''' constructor, so Crediteur is Nothing on every returned line. An empty result gives an empty
    ''' list, not Nothing.
    ''' </summary>
    Private Shared Function GetOpenstaandePostenIntern(ByVal context As EbContext,
                                                       ByVal crediteurnr As Integer,
                                                       ByVal definitief As SByte,
                                                       ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostCrediteur)

        Dim retValue As New BindingList(Of EbOpenstaandepostCrediteur)

        Dim cmd As New ExtSqlCommand("EbCrediteurenGetOpenstaandePosten", True, context.ConnectionString)
        cmd.AddSqlParameter("@filiaalnr", context.Filiaalnr)
        cmd.AddSqlParameter("@crediteurnr", crediteurnr)
        cmd.AddSqlParameter("@alleenDefinitief", CInt(definitief))

        ' The type and size are given explicitly so the parameter still carries a DateTime type
        ' when its value is DBNull.
        Dim param As New SqlClient.SqlParameter("@datumVan", SqlDbType.DateTime, 8)
        If datumVan = EbShared.OPTIONAL_DATE Then
            param.Value = DBNull.Value
        Else
            param.Value = datumVan
        End If
        cmd.Parameters.Add(param)

        Dim dt As DataTable = cmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            retValue.Add(New EbOpenstaandepostCrediteur(context, dr))
        Next

        Return retValue
    End Function

    ''' <summary>
    ''' Each column is cast directly, so a DBNull in any of them raises an InvalidCastException. A
    ''' Nothing row leaves every field at its default.
    ''' </summary>
    Private Sub FillByDatarow(ByVal dr As DataRow)
        If dr IsNot Nothing Then
            m_internFactuurnr = CType(dr("InternFactuurnr"), Integer)
            m_filiaalnr = CType(dr("Filiaalnr"), Integer)
            m_crediteurnr = CType(dr("Crediteurnr"), Integer)
            m_factuurnrLeverancier = CType(dr("FactuurnrLeverancier"), String)
            ' The column is read as an integer; any non-zero value becomes True.
            m_nulfactuur = CBool(CType(dr("Nulfactuur"), Int32))
            m_factuurdatum = CType(dr("Factuurdatum"), DateTime)
            m_betaaltermijn = CType(dr("Betaaltermijn"), Integer)
            m_factuurBedrag = CType(dr("Factuurbedrag"), Decimal)
            m_openstaandBedragDefinitief = CType(dr("OpenstaandBedragDefinitief"), Decimal)
            m_openstaandBedragNietDefinitief = CType(dr("OpenstaandBedragNietDefinitief"), Decimal)

            ' Paid amounts are derived, not read. With Factuurbedrag 100 and
            ' OpenstaandBedragDefinitief 30, ReedsBetaaldDefinitief becomes 70, and the same
            ' subtraction applies to the non-definitive pair.
            m_reedsBetaaldDefinitief = m_factuurBedrag - m_openstaandBedragDefinitief
            m_reedsBetaaldNietDefinitief = m_factuurBedrag - m_openstaandBedragNietDefinitief
        End If
    End Sub


    Public Shared Function GetOpenstaandePosten(ByVal context As EbContext, ByVal Crediteurnr As Integer, ByVal definitief As Boolean) As BindingList(Of EbOpenstaandepostCrediteur)
        Return GetOpenstaandePostenIntern(context, Crediteurnr, CType(definitief, SByte), EbShared.OPTIONAL_DATE)
    End Function

    Public Shared Function GetOpenstaandePosten(ByVal context As EbContext, ByVal Crediteurnr As Integer, ByVal definitief As Boolean, ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostCrediteur)
        Return GetOpenstaandePostenIntern(context, Crediteurnr, CType(definitief, SByte), datumVan)
    End Function

    ''' <summary>
    ''' Passes -1 directly as the flag value and requires a start date; pass EbShared.OPTIONAL_DATE
    ''' as datumVan to send no date.
    ''' </summary>
    Public Shared Function GetAllePosten(ByVal context As EbContext, ByVal Crediteurnr As Integer, ByVal datumVan As Date) As BindingList(Of EbOpenstaandepostCrediteur)
        Return GetOpenstaandePostenIntern(context, Crediteurnr, -1, datumVan)
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches; if several rows come back, only the first is used.
    ''' </summary>
    Public Shared Function GetPostByInternFactuurnr(ByVal context As EbContext, ByVal internfactuurnr As Integer) As EbOpenstaandepostCrediteur
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbOpenstaandepostCrediteurByInternFactuurnr, False, context.ConnectionString)
        cmd.AddSqlParameter("@internfactuurnr", internfactuurnr)

        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            Return New EbOpenstaandepostCrediteur(context, dr)
        End If
        Return Nothing
    End Function

    Public Shared Function Find(ByVal context As EbContext, ByVal zoekString As String, Optional bindCrediteurGegevens As Boolean = False) As BindingList(Of EbOpenstaandepostCrediteur)
        Dim retValue As New BindingList(Of EbOpenstaandepostCrediteur)

        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbOpenstaandepostCrediteur, False, context.ConnectionString)
        ' The term is wrapped in % on both sides so that, in a LIKE comparison, it matches
        ' anywhere in the searched text.
        cmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))

        Dim crediteuren As Dictionary(Of Integer, EbRelatie) = Nothing

        Dim dt As DataTable = cmd.GetDataTable

        ' Distinct creditor numbers are collected first, so all relations come from one
        ' GetCrediteuren call instead of one lookup per row.
        If bindCrediteurGegevens Then
            'Haal eerst de crediteuren op om aan de posten te koppelen
            Dim crediteurenToRead As New List(Of Integer)
            For Each dr As DataRow In dt.Rows
                If Not crediteurenToRead.Contains(CType(dr("Crediteurnr"), Integer)) Then crediteurenToRead.Add(CType(dr("Crediteurnr"), Integer))
            Next
            crediteuren = EbRelatie.GetCrediteuren(context, crediteurenToRead)
        End If

        For Each dr As DataRow In dt.Rows
            If bindCrediteurGegevens Then
                ' Dictionary.Item throws KeyNotFoundException if GetCrediteuren returned no entry
                ' for a row's creditor number.
                retValue.Add(New EbOpenstaandepostCrediteur(context, dr, crediteuren.Item(CType(dr("Crediteurnr"), Integer))))
            Else
                retValue.Add(New EbOpenstaandepostCrediteur(context, dr))
            End If
        Next

        Return retValue
    End Function


    ''' <summary>
    ''' Compares only InternFactuurnr and ignores amounts and other fields. Throws
    ''' NullReferenceException when post is Nothing.
    ''' </summary>
    Public Function EqualsKey(ByVal post As EbOpenstaandepostCrediteur) As Boolean
        Return post.InternFactuurnr = Me.InternFactuurnr
    End Function

    ''' <summary>
    ''' Returns a new list holding those instances from posten whose InternFactuurnr equals this
    ''' line's; the objects themselves are the same ones as in posten.
    ''' </summary>
    Public Function FilterByKey(ByVal posten As BindingList(Of EbOpenstaandepostCrediteur)) As BindingList(Of EbOpenstaandepostCrediteur)
        Dim retValue As New BindingList(Of EbOpenstaandepostCrediteur)

        For Each post As EbOpenstaandepostCrediteur In posten
            If EqualsKey(post) Then
                retValue.Add(post)
            End If
        Next

        Return retValue
    End Function


    Public Shared Function MergeBetalingen(ByVal betalingen As BindingList(Of EbOpenstaandepostCrediteur),
                                           ByVal openstaandeposten As BindingList(Of EbOpenstaandepostCrediteur)) As BindingList(Of EbOpenstaandepostCrediteur)

        Dim retValue As New BindingList(Of EbOpenstaandepostCrediteur)

        For Each post1 As EbOpenstaandepostCrediteur In betalingen
            retValue.Add(post1)
        Next

        ' Duplicates within openstaandeposten itself are not removed.
        For Each post2 As EbOpenstaandepostCrediteur In openstaandeposten
            Dim contains As Boolean = False
            For Each post1 As EbOpenstaandepostCrediteur In betalingen
                If post1.EqualsKey(post2) Then contains = True
            Next
            If Not contains Then retValue.Add(post2)
        Next

        Return retValue
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

End Class
End Namespace
