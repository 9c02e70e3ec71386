' Maps one row of the IncassoDetail table onto typed properties and adds shared query helpers that
' read that table through an IDbSession. Each property reads its column through the base mapper's
' typed getters. Its setter writes the column and raises a change notification only when the value
' differs or OverwriteMode is on. The helpers come in pairs: the short overload passes -1 as
' branch number, which the long overload takes to mean no branch filter. They list the debtors in
' a batch, sum the amount to collect for one debtor, and load that debtor's rows, so a caller can
' walk a batch debtor by debtor.
Imports Prinevia.QuickORM
Imports Microsoft.VisualBasic
Imports Prinevia.Common.Data

<Serializable()>
Public Class DboIncassoDetailRow
    Inherits ExtDataRowMapper(Of DboIncassoDetailRow)

    ''' <summary>
    ''' Returns the mapper type itself, so callers can get it without creating an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboIncassoDetailRow)
    End Function

    ''' <summary>
    ''' Stored as Short, while the query helpers take the branch number as Integer and pass it
    ''' straight into the query parameters.
    ''' </summary>
    Public Property id_Filiaalnr As Short
        Get
            Return GetShortValue("id_Filiaalnr")
        End Get
        Set(ByVal Value As Short)
            ' The current column value is read first; when it equals the new value and
            ' OverwriteMode is off, nothing is written and no notification fires, so listeners
            ' only hear about real changes.
            If GetShortValue("id_Filiaalnr") <> Value Or OverwriteMode Then
                SetShortValue("id_Filiaalnr", Value)
                NotifyPropertyChanged("id_Filiaalnr")
            End If
        End Set
    End Property

    Public Property id_IncassoBatchnr As Integer
        Get
            Return GetIntegerValue("id_IncassoBatchnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("id_IncassoBatchnr") <> Value Or OverwriteMode Then
                SetIntegerValue("id_IncassoBatchnr", Value)
                NotifyPropertyChanged("id_IncassoBatchnr")
            End If
        End Set
    End Property

    Public Property id_Faktuurnr As Integer
        Get
            Return GetIntegerValue("id_Faktuurnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("id_Faktuurnr") <> Value Or OverwriteMode Then
                SetIntegerValue("id_Faktuurnr", Value)
                NotifyPropertyChanged("id_Faktuurnr")
            End If
        End Set
    End Property

    Public Property id_Debnr As Integer
        Get
            Return GetIntegerValue("id_Debnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("id_Debnr") <> Value Or OverwriteMode Then
                SetIntegerValue("id_Debnr", Value)
                NotifyPropertyChanged("id_Debnr")
            End If
        End Set
    End Property

    Public Property id_Betalen As Boolean
        Get
            Return GetBooleanValue("id_Betalen")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("id_Betalen") <> Value Or OverwriteMode Then
                SetBooleanValue("id_Betalen", Value)
                NotifyPropertyChanged("id_Betalen")
            End If
        End Set
    End Property

    Public Property id_Faktuurdatum As Date
        Get
            Return GetDateTimeValue("id_Faktuurdatum")
        End Get
        Set(ByVal Value As Date)
            If GetDateTimeValue("id_Faktuurdatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("id_Faktuurdatum", Value)
                NotifyPropertyChanged("id_Faktuurdatum")
            End If
        End Set
    End Property

    Public Property id_Betaaltermijn As Integer
        Get
            Return GetIntegerValue("id_Betaaltermijn")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("id_Betaaltermijn") <> Value Or OverwriteMode Then
                SetIntegerValue("id_Betaaltermijn", Value)
                NotifyPropertyChanged("id_Betaaltermijn")
            End If
        End Set
    End Property

    Public Property id_OpenstaandSaldo As Decimal
        Get
            Return GetDecimalValue("id_OpenstaandSaldo")
        End Get
        Set(ByVal Value As Decimal)
            If GetDecimalValue("id_OpenstaandSaldo") <> Value Or OverwriteMode Then
                SetDecimalValue("id_OpenstaandSaldo", Value)
                NotifyPropertyChanged("id_OpenstaandSaldo")
            End If
        End Set
    End Property

    Public Property id_Vervallen As Boolean
        Get
            Return GetBooleanValue("id_Vervallen")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("id_Vervallen") <> Value Or OverwriteMode Then
                SetBooleanValue("id_Vervallen", Value)
                NotifyPropertyChanged("id_Vervallen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the column that GetTotaalBedragPerDebiteur sums for one batch and debtor.
    ''' </summary>
    Public Property id_TeIncasserenbedrag As Decimal
        Get
            Return GetDecimalValue("id_TeIncasserenbedrag")
        End Get
        Set(ByVal Value As Decimal)
            If GetDecimalValue("id_TeIncasserenbedrag") <> Value Or OverwriteMode Then
                SetDecimalValue("id_TeIncasserenbedrag", Value)
                NotifyPropertyChanged("id_TeIncasserenbedrag")
            End If
        End Set
    End Property

    Public Property id_Specificeren As Boolean
        Get
            Return GetBooleanValue("id_Specificeren")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("id_Specificeren") <> Value Or OverwriteMode Then
                SetBooleanValue("id_Specificeren", Value)
                NotifyPropertyChanged("id_Specificeren")
            End If
        End Set
    End Property

    Public Property id_Rekeningnr As String
        Get
            Return GetStringValue("id_Rekeningnr")
        End Get
        Set(ByVal Value As String)
            ' String.Equals treats two Nothing values as equal but Nothing and an empty string as
            ' different, so switching between those two writes and notifies.
            If Not String.Equals(GetStringValue("id_Rekeningnr"), Value) Or OverwriteMode Then
                SetStringValue("id_Rekeningnr", Value)
                NotifyPropertyChanged("id_Rekeningnr")
            End If
        End Set
    End Property

    Public Property id_IncassoMandaatnr As String
        Get
            Return GetStringValue("id_IncassoMandaatnr")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("id_IncassoMandaatnr"), Value) Or OverwriteMode Then
                SetStringValue("id_IncassoMandaatnr", Value)
                NotifyPropertyChanged("id_IncassoMandaatnr")
            End If
        End Set
    End Property

    Public Property id_IncassoMandaatDatum As Date
        Get
            Return GetDateTimeValue("id_IncassoMandaatDatum")
        End Get
        Set(ByVal Value As Date)
            If GetDateTimeValue("id_IncassoMandaatDatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("id_IncassoMandaatDatum", Value)
                NotifyPropertyChanged("id_IncassoMandaatDatum")
            End If
        End Set
    End Property

    Public Property id_IncassoModus As String
        Get
            Return GetStringValue("id_IncassoModus")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("id_IncassoModus"), Value) Or OverwriteMode Then
                SetStringValue("id_IncassoModus", Value)
                NotifyPropertyChanged("id_IncassoModus")
            End If
        End Set
    End Property

    Public Property id_BedrijfsIncasso As Boolean
        Get
            Return GetBooleanValue("id_BedrijfsIncasso")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("id_BedrijfsIncasso") <> Value Or OverwriteMode Then
                SetBooleanValue("id_BedrijfsIncasso", Value)
                NotifyPropertyChanged("id_BedrijfsIncasso")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The helpers below use this overload to wrap each fetched DataRow.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Passes -1 as branch number, which the overload below reads as all branches.
    ''' </summary>
    Public Shared Function GetDebiteurenByBatchnr(dbSession As IDbSession, ByVal batchnr As Integer) As List(Of Integer)
        Return GetDebiteurenByBatchnr(dbSession, -1, batchnr)
    End Function

    Public Shared Function GetDebiteurenByBatchnr(dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal batchnr As Integer) As List(Of Integer)
        Dim c As DataCommand
        ' Only -1 disables the branch filter; any other value, including 0, restricts the query to
        ' that branch.
        If filiaalnr = -1 Then
            ' DISTINCT collapses a debtor with several invoices into one entry, and without a
            ' branch filter a debtor listed under two branches is also returned once. Example: in
            ' batch 10, rows (branch 1, debtor 5), (branch 2, debtor 5) and (branch 1, debtor 7)
            ' give [5, 7].
            c = DataCommand.Create("
        SELECT DISTINCT id_Debnr FROM IncassoDetail
        WHERE (id_IncassoBatchnr = @p0)
        ORDER BY id_Debnr", batchnr)
        Else
            ' The branch column is selected too, but the WHERE fixes a single branch, so it adds
            ' no duplicates; only id_Debnr is read below.
            c = DataCommand.Create("
        SELECT DISTINCT id_Filiaalnr, id_Debnr FROM IncassoDetail
        WHERE (id_IncassoBatchnr = @p0) AND (id_Filiaalnr = @p1)
        ORDER BY id_Debnr", batchnr, filiaalnr)
        End If
        ' Both queries order by id_Debnr, so the list comes back in ascending debtor order; no
        ' matching rows gives an empty list.
        Dim dt = dbSession.GetDataTable(c)

        Dim rv = New List(Of Integer)
        For Each dr As DataRow In dt.Rows
            ' The column value is converted implicitly to Integer before it is added.
            Dim debnr As Integer = dr("id_Debnr")
            rv.Add(debnr)
        Next
        Return rv
    End Function

    ''' <summary>
    ''' Forwards -1 as branch number, so amounts from every branch for this debtor in the batch are
    ''' added together.
    ''' </summary>
    Public Shared Function GetTotaalBedragPerDebiteur(dbSession As IDbSession, ByVal batchnr As Integer, ByVal debiteurnr As Integer) As Decimal
        Return GetTotaalBedragPerDebiteur(dbSession, -1, batchnr, debiteurnr)
    End Function

    Public Shared Function GetTotaalBedragPerDebiteur(dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal batchnr As Integer, ByVal debiteurnr As Integer) As Decimal
        Dim c As DataCommand
        If filiaalnr = -1 Then
            ' SUM over no matching rows yields NULL, which isnull turns into 0, so a debtor with
            ' nothing in the batch gives 0. Example: amounts 12.50 and 7.50 for debtor 5 in batch
            ' 10 give 20.00.
            c = DataCommand.Create("Select isnull(sum(id_TeIncasserenBedrag), 0) as totaal from IncassoDetail where id_IncassoBatchnr = @p0 and id_Debnr = @p1", batchnr, debiteurnr)
        Else
            c = DataCommand.Create("Select isnull(sum(id_TeIncasserenBedrag), 0) as totaal from IncassoDetail where id_Filiaalnr = @p0 and id_IncassoBatchnr = @p1 and id_Debnr = @p2", filiaalnr, batchnr, debiteurnr)
        End If
        Dim dr = dbSession.GetFirstDataRow(c)

        ' An aggregate without GROUP BY returns one row, so this branch only matters if the
        ' session hands back no row at all.
        If dr Is Nothing Then
            Return 0
        Else
            ' The column value is converted to Decimal on return.
            Return dr("totaal")
        End If

    End Function

    ''' <summary>
    ''' Forwards -1 as branch number, so rows from every branch are returned.
    ''' </summary>
    Public Shared Function GetDetailRows(dbSession As IDbSession, ByVal batchnr As Integer, ByVal debiteurnr As Integer) As List(Of DboIncassoDetailRow)
        Return GetDetailRows(dbSession, -1, batchnr, debiteurnr)
    End Function

    Public Shared Function GetDetailRows(dbSession As IDbSession, ByVal filiaalnr As Integer, ByVal batchnr As Integer, ByVal debiteurnr As Integer) As List(Of DboIncassoDetailRow)

        Dim l As New List(Of DboIncassoDetailRow)
        Dim c As DataCommand
        If filiaalnr = -1 Then
            ' The debtor is fixed by the WHERE, so the ordering works out to invoice number order.
            ' Without a branch filter, rows of different branches with the same invoice number end
            ' up next to each other.
            c = DataCommand.Create("Select * from IncassoDetail where id_IncassoBatchnr = @p0 and id_Debnr = @p1 order by id_Debnr, id_Faktuurnr", batchnr, debiteurnr)
        Else
            c = DataCommand.Create("Select * from IncassoDetail where id_Filiaalnr = @p0 and id_IncassoBatchnr = @p1 and id_Debnr = @p2 order by id_Debnr, id_Faktuurnr", filiaalnr, batchnr, debiteurnr)
        End If
        Dim dt = dbSession.GetDataTable(c)
        For Each dr As DataRow In dt.Rows
            ' Each fetched DataRow gets its own mapper; an empty result gives an empty list, not
            ' Nothing.
            Dim incasso As New DboIncassoDetailRow(dr)
            l.Add(incasso)
        Next
        Return l
    End Function

End Class
