' Holds one general-ledger mutation row, keyed by branch, ledger and mutation number, and maps it
' to and from the database. Each property setter stores a value only when it differs from the
' current one, then raises PropertyChanged, so bound views see each real change once. Reads go
' through GetDatarowById, which runs a SQL text from the resources, and FillByDatarow, which
' builds an instance through the setters; GetById and Exists both use this path. Save and Delete
' call stored procedures, optionally on a caller-supplied connection, and turn a return status of
' -10 into an EbException. GetGrootboekSaldo returns a ledger's saldo over a date range.
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook
''' <summary>
''' Een grootboekmutatie wordt per definitie overgenomen vanuit een journaalpostregel.
''' In de huidige structuur werken we nog niet met een grootboekmutatie-rol, maar is het
''' technisch gezien wel zo.
''' </summary>
Public Class EbGrootboekMutatie
    Implements INotifyPropertyChanged

    '------------------
    'DATA
    '------------------
    Private m_filiaalnr As Integer                  'PK
    Private m_grootboeknr As Integer                'PK
    ''' <summary>
    ''' GrootboekOmschrijving returns this field, which keeps this initial value unless
    ''' BindGrootboekOmschrijving, called from the Grootboeknr setter, assigns it.
    ''' </summary>
    Private m_grootboekOmschrijving As String = "<>"
    Private m_mutatienr As Integer                  'PK
    Private m_kostenplaatsnr As Integer
    ''' <summary>
    ''' Both dates default to today's date with a zero time part, taken when the instance is
    ''' created; Save also strips any time part before sending them.
    ''' </summary>
    Private m_boekingsdatum As Date = Date.Now.Date
    Private m_mutatiedatum As Date = Date.Now.Date
    Private m_dagboeknr As Integer
    Private m_omschrijving As String = ""
    Private m_factuurnr As Integer
    ''' <summary>
    ''' Debit and credit are kept as two separate non-nullable amounts, and a new instance starts
    ''' with both at 0.
    ''' </summary>
    Private m_bedragDebet As Decimal
    Private m_bedragCredit As Decimal
    Private m_journaalnr As Integer
    Private m_boekstuknr As Integer
    Private m_leverancier As Integer
    Private m_goederenOntvangstNr As Integer
    Private m_definitief As Boolean

    '------------------
    'CONSTRUCTOR
    '------------------
    Public Sub New()

    End Sub
    '------------------
    'PROPERTIES
    '------------------
    Public Property Filiaalnr() As Integer
        Get
            Return Me.m_filiaalnr
        End Get
        Set(ByVal value As Integer)
            ' Comparing first means that assigning the current value again raises no
            ' PropertyChanged event; every other setter follows the same pattern.
            If Me.m_filiaalnr <> value Then
                Me.m_filiaalnr = value
                NotifyPropertyChanged("Filiaalnr")
            End If
        End Set
    End Property

    Public Property Grootboeknr() As Integer
        Get
            Return Me.m_grootboeknr
        End Get
        Set(ByVal value As Integer)
            If Me.m_grootboeknr <> value Then
                Me.m_grootboeknr = value
                ' The description refresh runs before the event is raised, so Grootboeknr handlers
                ' already see whatever state BindGrootboekOmschrijving leaves behind.
                BindGrootboekOmschrijving()
                NotifyPropertyChanged("Grootboeknr")
            End If
        End Set
    End Property

    Public ReadOnly Property GrootboekOmschrijving() As String
        Get
            Return Me.m_grootboekOmschrijving
        End Get
    End Property


    Public Property Mutatienr() As Integer
        Get
            Return Me.m_mutatienr
        End Get
        Set(ByVal value As Integer)
            If Me.m_mutatienr <> value Then
                Me.m_mutatienr = value
                NotifyPropertyChanged("Mutatienr")
            End If
        End Set
    End Property

    Public Property Kostenplaatsnr() As Integer
        Get
            Return Me.m_kostenplaatsnr
        End Get
        Set(ByVal value As Integer)
            If Me.m_kostenplaatsnr <> value Then
                Me.m_kostenplaatsnr = value
                NotifyPropertyChanged("Kostenplaatsnr")
            End If
        End Set
    End Property

    Public Property Boekingsdatum() As Date
        Get
            Return Me.m_boekingsdatum
        End Get
        Set(ByVal value As Date)
            If Me.m_boekingsdatum <> value Then
                Me.m_boekingsdatum = value
                NotifyPropertyChanged("Boekingsdatum")
            End If
        End Set
    End Property

    Public Property Mutatiedatum() As Date
        Get
            Return Me.m_mutatiedatum
        End Get
        Set(ByVal value As Date)
            If Me.m_mutatiedatum <> value Then
                Me.m_mutatiedatum = value
                NotifyPropertyChanged("Mutatiedatum")
            End If
        End Set
    End Property

    Public Property Dagboeknr() As Integer
        Get
            Return Me.m_dagboeknr
        End Get
        Set(ByVal value As Integer)
            If Me.m_dagboeknr <> value Then
                Me.m_dagboeknr = value
                NotifyPropertyChanged("Dagboeknr")
            End If
        End Set
    End Property

    Public Property Omschrijving() As String
        Get
            Return Me.m_omschrijving
        End Get
        Set(ByVal value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so setting Nothing
            ' over the default empty text stores nothing and raises no event.
            If Me.m_omschrijving <> value Then
                Me.m_omschrijving = value
                NotifyPropertyChanged("Omschrijving")
            End If
        End Set
    End Property

    Public Property Factuurnr() As Integer
        Get
            Return Me.m_factuurnr
        End Get
        Set(ByVal value As Integer)
            If Me.m_factuurnr <> value Then
                Me.m_factuurnr = value
                NotifyPropertyChanged("Factuurnr")
            End If
        End Set
    End Property

    Public Property BedragDebet() As Decimal
        Get
            Return Me.m_bedragDebet
        End Get
        Set(ByVal value As Decimal)
            If Me.m_bedragDebet <> value Then
                Me.m_bedragDebet = value
                NotifyPropertyChanged("BedragDebet")
            End If
        End Set
    End Property

    Public Property BedragCredit() As Decimal
        Get
            Return Me.m_bedragCredit
        End Get
        Set(ByVal value As Decimal)
            If Me.m_bedragCredit <> value Then
                Me.m_bedragCredit = value
                NotifyPropertyChanged("BedragCredit")
            End If
        End Set
    End Property

    Public Property Journaalnr() As Integer
        Get
            Return Me.m_journaalnr
        End Get
        Set(ByVal value As Integer)
            If Me.m_journaalnr <> value Then
                Me.m_journaalnr = value
                NotifyPropertyChanged("Journaalnr")
            End If
        End Set
    End Property

    Public Property Boekstuknr() As Integer
        Get
            Return Me.m_boekstuknr
        End Get
        Set(ByVal value As Integer)
            If Me.m_boekstuknr <> value Then
                Me.m_boekstuknr = value
                NotifyPropertyChanged("Boekstuknr")
            End If
        End Set
    End Property

    Public Property Leverancier() As Integer
        Get
            Return Me.m_leverancier
        End Get
        Set(ByVal value As Integer)
            If Me.m_leverancier <> value Then
                Me.m_leverancier = value
                NotifyPropertyChanged("Leverancier")
            End If
        End Set
    End Property

    Public Property GoederenOntvangstNr() As Integer
        Get
            Return Me.m_goederenOntvangstNr
        End Get
        Set(ByVal value As Integer)
            If Me.m_goederenOntvangstNr <> value Then
                Me.m_goederenOntvangstNr = value
                NotifyPropertyChanged("GoederenOntvangstNr")
            End If
        End Set
    End Property

    Public Property Definitief() As Boolean
        Get
            Return Me.m_definitief
        End Get
        Set(ByVal value As Boolean)
            If Me.m_definitief <> value Then
                Me.m_definitief = value
                NotifyPropertyChanged("Definitief")
            End If
        End Set
    End Property
    '------------------
    'METHODS
    '------------------

    Private Shared Function FillByDatarow(ByVal dr As DataRow) As EbGrootboekMutatie
        ' A missing row yields Nothing, which is how GetById returns Nothing for an unknown key.
        If Not dr Is Nothing Then
            ' Fields are assigned through the public setters, so the Grootboeknr setter's
            ' description refresh runs here too; each column is converted implicitly from Object,
            ' so a DBNull in a numeric, date or boolean column makes the conversion throw instead
            ' of giving a default.
            Return New EbGrootboekMutatie With {.Filiaalnr = dr("Filiaalnr"), .Grootboeknr = dr("Grootboeknr"), .Mutatienr = dr("Mutatienr"), .Kostenplaatsnr = dr("Kostenplaatsnr"), .Boekingsdatum = dr("Boekingsdatum"), .Mutatiedatum = dr("Mutatiedatum"), .Dagboeknr = dr("Dagboeknr"), .Omschrijving = dr("Omschrijving"), .Factuurnr = dr("Factuurnr"), .BedragDebet = dr("BedragDebet"), .BedragCredit = dr("BedragCredit"), .Journaalnr = dr("Journaalnr"), .Boekstuknr = dr("Boekstuknr"), .Leverancier = dr("Leverancier"), .GoederenOntvangstNr = dr("GoederenOntvangstNr"), .Definitief = dr("Definitief")}
        End If
        Return Nothing
    End Function

    Private Shared Function GetDatarowById(ByVal context As EbContext, ByVal filiaalnr As Integer, ByVal grootboeknr As Integer, ByVal mutatienr As Integer) As DataRow
        ' Runs a SQL text from the project resources against the context's connection string, with
        ' False as the second argument, whereas Save and Delete pass True along with a procedure
        ' name.
        Dim sql As ExtSqlCommand = New ExtSqlCommand(My.Resources.SqlStatements.GetEbGrootboekMutatieById, False, context.ConnectionString)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)
        sql.AddSqlParameter("@grootboeknr", grootboeknr)
        sql.AddSqlParameter("@mutatienr", mutatienr)
        ' Only the first result row is used; Nothing comes back when the key matches no row, and
        ' Exists relies on that.
        Return sql.GetFirstDataRow()
    End Function


    ''' <summary>
    ''' Passing Nothing for the connection makes the command run without a caller-supplied
    ''' connection, using context.ConnectionString.
    ''' </summary>
    Public Shared Function Save(ByVal context As EbContext, ByVal item As EbGrootboekMutatie) As Integer
        Return Save(context, Nothing, item)
    End Function

    Public Shared Function Save(ByVal context As EbContext, ByVal connection As ExtSqlConnection, ByVal item As EbGrootboekMutatie) As Integer
        Dim cmd As ExtSqlCommand = New ExtSqlCommand("EbGrootboekMutatieSave", True, context.ConnectionString)
        ' When a connection is supplied, the command runs on it, so several saves and deletes can
        ' share one connection.
        If Not connection Is Nothing Then
            cmd.Connection = connection
        End If
        With item
            cmd.AddSqlParameter("@filiaalnr", .Filiaalnr)
            cmd.AddSqlParameter("@grootboeknr", .Grootboeknr)
            cmd.AddSqlParameter("@mutatienr", .Mutatienr)
            cmd.AddSqlParameter("@kostenplaatsnr", .Kostenplaatsnr)
            ' Only the date part is sent, so a value of 14:30 on a given day is stored as midnight
            ' of that day.
            cmd.AddSqlParameter("@boekingsdatum", .Boekingsdatum.Date)
            cmd.AddSqlParameter("@mutatiedatum", .Mutatiedatum.Date)
            cmd.AddSqlParameter("@dagboeknr", .Dagboeknr)
            ' The description is declared to the procedure as NVarChar with size 50.
            cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, .Omschrijving)
            cmd.AddSqlParameter("@factuurnr", .Factuurnr)
            cmd.AddSqlParameter("@bedragDebet", .BedragDebet)
            cmd.AddSqlParameter("@bedragCredit", .BedragCredit)
            cmd.AddSqlParameter("@journaalnr", .Journaalnr)
            cmd.AddSqlParameter("@boekstuknr", .Boekstuknr)
            cmd.AddSqlParameter("@leverancier", .Leverancier)
            cmd.AddSqlParameter("@goederenOntvangstNr", .GoederenOntvangstNr)
            cmd.AddSqlParameter("@definitief", .Definitief)
            ' The employee number comes from the context rather than from the item, so saving the
            ' same item under another context sends a different medewerkernr.
            cmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
            ' A ReturnValue parameter captures the procedure's RETURN status, which is read after
            ' execution.
            Dim sqlResult As New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
            sqlResult.Direction = ParameterDirection.ReturnValue
            cmd.Parameters.Add(sqlResult)
            ' Save returns this affected-row count from ExecuteNonQuery, not the mutation number.
            Dim aantalRij As Integer = cmd.ExecuteNonQuery()
            Dim mutatieNr As Integer = sqlResult.Value
            ' A status of -10 becomes an EbException with code
            ' GrootboekMutatieKanNietGewijzigdWorden; a positive status is written back, so a
            ' return of 57 sets item.Mutatienr to 57 and raises PropertyChanged if it differed;
            ' zero or any other negative status leaves the item unchanged.
            If (mutatieNr = -10) Then
                Throw New EbException(EbExceptionCode.GrootboekMutatieKanNietGewijzigdWorden, "De grootboekmutatie is al definitief.")
            ElseIf (mutatieNr > 0) Then
                item.Mutatienr = mutatieNr
            End If
            Return aantalRij
        End With
    End Function

    ''' <summary>
    ''' Deletes by the three key parts, using the same optional shared connection as Save, and
    ''' returns the affected-row count.
    ''' </summary>
    Public Shared Function Delete(ByVal context As EbContext, ByVal connection As ExtSqlConnection, ByVal filiaalnr As Integer, ByVal grootboeknr As Integer, ByVal mutatienr As Integer) As Integer
        Dim cmd As ExtSqlCommand = New ExtSqlCommand("EbGrootboekMutatieDelete", True, context.ConnectionString)

        If Not connection Is Nothing Then
            cmd.Connection = connection
        End If
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@grootboeknr", grootboeknr)
        cmd.AddSqlParameter("@mutatienr", mutatienr)
        Dim sqlResult As New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
        sqlResult.Direction = ParameterDirection.ReturnValue
        cmd.Parameters.Add(sqlResult)

        Dim aantalRij As Integer = cmd.ExecuteNonQuery()
        ' The return status is read through SqlValue as an SqlInt32; -10 turns into an EbException
        ' with code GrootboekMutatieKanNietVerwijderdWorden, and any other status lets the row
        ' count be returned.
        If (CType(sqlResult.SqlValue, SqlTypes.SqlInt32).Value = -10) Then
            Throw New EbException(EbExceptionCode.GrootboekMutatieKanNietVerwijderdWorden, "De grootboekmutatie is al definitief.")
        End If
        Return aantalRij
    End Function

    ''' <summary>
    ''' The second and third arguments are passed into the grootboeknr and mutatienr positions of
    ''' the key lookup; the result is Nothing when no row matches.
    ''' </summary>
    Public Shared Function GetById(ByVal context As EbContext, ByVal filiaalnr As Integer, ByVal Debiteurnr As Integer, ByVal factuurnr As Integer) As EbGrootboekMutatie
        Dim dr As DataRow = GetDatarowById(context, filiaalnr, Debiteurnr, factuurnr)
        Return FillByDatarow(dr)
    End Function

    ''' <summary>
    ''' Runs the same query as GetById but only checks whether a row came back, without building an
    ''' instance.
    ''' </summary>
    Public Shared Function Exists(ByVal context As EbContext, ByVal filiaalnr As Integer, ByVal Debiteurnr As Integer, ByVal factuurnr As Integer) As Boolean
        Return (Not GetDatarowById(context, filiaalnr, Debiteurnr, factuurnr) Is Nothing)
    End Function

    ''' <summary>
    ''' Returns the Saldo column of the first row for one ledger between the two dates; the
    ''' parameters carry only grootboeknr and the dates, with no branch number.
    ''' </summary>
    Public Shared Function GetGrootboekSaldo(ByVal context As EbContext, ByVal grootboeknr As Integer, ByVal datumVan As DateTime, ByVal datumTot As DateTime) As Decimal
        Dim sql As New ExtSqlCommand(My.Resources.SqlStatements.GetEbGrootbooekMutatieSaldoGrootboekByDatum, False, context.ConnectionString)
        sql.AddSqlParameter("@grootboeknr", grootboeknr)
        sql.AddSqlParameter("@datumVan", datumVan)
        sql.AddSqlParameter("@datumTot", datumTot)

        Dim dr As DataRow = sql.GetFirstDataRow

        ' No row and a NULL Saldo both give 0 instead of an error.
        If Not dr Is Nothing AndAlso Not dr.IsNull("Saldo") Then
            Return CType(dr("Saldo"), Decimal)
        Else
            Return 0
        End If
    End Function
    '------------------
    'INTERNAL METHODS
    '------------------

    Private Sub BindGrootboekOmschrijving()

    End Sub
    '------------------
    'EVENTS
    '------------------
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' The name passed must match the property name exactly for bindings to react to the event.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
End Class

End Namespace
