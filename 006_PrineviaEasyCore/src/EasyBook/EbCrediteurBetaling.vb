' Loads, saves and deletes single creditor payments. Reads run SQL text held in resources and
' return DataRows. The DataRow constructor copies each row into the fields through FillByDatarow.
' Save and Delete call stored procedures and can run on a connection the caller passes in. When a
' procedure returns -10, meaning the payment is already definitief, they throw an EbException. The
' key Betalingnr can only be set by loading a row, so a payment built in memory sends 0 as its key
' to the save procedure.
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook

''' <summary>
''' One instance holds one payment record; Save reads the connection string and Medewerkernr from
''' the Context supplied by EbObject.
''' </summary>
Public Class EbCrediteurBetaling
    Inherits EbObject

    ''' <summary>Een unieke sleutel</summary>
    Private m_betalingnr As Integer

    ''' <summary>Een referentie naar EbInternFactuur</summary>
    Private m_internFactuurnr As Integer

    ''' <summary>Een referentie naar EbInternFactuurMutatie</summary>
    Private m_mutatienr As Integer

    ''' <summary>De EbFiliaal waarin de betaling is uitgevoerd</summary>
    Private m_filiaalnr As Integer

    ''' <summary>De crediteur waarbij de betaling is gedaan</summary>
    Private m_crediteurnr As Integer

    ''' <summary>Referentie naar EbCrediteurFactuur</summary>
    Private m_factuurnr As Integer

    ''' <summary>De datum waarop de betaling geboekt is</summary>
    Private m_boekingsdatum As Date

    ''' <summary>Een optioneel referentie naar EbDagboek (default=0)</summary>
    Private m_dagboeknr As Integer

    ''' <summary>Een optionele omschrijving (default="")</summary>
    Private m_omschrijving As String

    ''' <summary>Een referentie naar EbJournaal</summary>
    Private m_journaalnr As Integer

    ''' <summary>Een referentie naar EbCrediteurBoekstuk</summary>
    Private m_boekstuknr As Integer

    ''' <summary>Betaald bedrag in de valuta van de crediteur</summary>
    Private m_bedragBetaald As Decimal

    ''' <summary>Een flag die aangeeft of deze EbCrediteurBetaling definitief is geworden</summary>
    Private m_definitief As Boolean

    ' PROPERTIES ================================================================'

    Public ReadOnly Property Betalingnr As Integer
        Get
            ' There is no setter, and only FillByDatarow assigns m_betalingnr, so an object made
            ' with the one-argument constructor keeps 0 here.
            Return Me.m_betalingnr
        End Get
    End Property

    Public Property InternFactuurnr As Integer
        Get
            Return Me.m_internFactuurnr
        End Get
        Set(value As Integer)
            Me.m_internFactuurnr = value
        End Set
    End Property

    Public Property Mutatienr As Integer
        Get
            Return Me.m_mutatienr
        End Get
        Set(value As Integer)
            Me.m_mutatienr = value
        End Set
    End Property

    Public Property Filiaalnr As Integer
        Get
            Return Me.m_filiaalnr
        End Get
        Set(value As Integer)
            Me.m_filiaalnr = value
        End Set
    End Property

    Public Property Crediteurnr As Integer
        Get
            Return Me.m_crediteurnr
        End Get
        Set(value As Integer)
            Me.m_crediteurnr = value
        End Set
    End Property

    Public Property Factuurnr As Integer
        Get
            Return Me.m_factuurnr
        End Get
        Set(value As Integer)
            Me.m_factuurnr = value
        End Set
    End Property

    Public Property Boekingsdatum As Date
        Get
            Return Me.m_boekingsdatum
        End Get
        Set(value As Date)
            Me.m_boekingsdatum = value
        End Set
    End Property

    Public Property Dagboeknr As Integer
        Get
            Return Me.m_dagboeknr
        End Get
        Set(value As Integer)
            Me.m_dagboeknr = value
        End Set
    End Property

    Public Property Omschrijving As String
        Get
            Return Me.m_omschrijving
        End Get
        Set(value As String)
            Me.m_omschrijving = value
        End Set
    End Property

    Public Property Journaalnr As Integer
        Get
            Return Me.m_journaalnr
        End Get
        Set(value As Integer)
            Me.m_journaalnr = value
        End Set
    End Property

    Public Property Boekstuknr As Integer
        Get
            Return Me.m_boekstuknr
        End Get
        Set(value As Integer)
            Me.m_boekstuknr = value
        End Set
    End Property

    Public Property BedragBetaald As Decimal
        Get
            Return Me.m_bedragBetaald
        End Get
        Set(value As Decimal)
            Me.m_bedragBetaald = value
        End Set
    End Property

    Public Property Definitief As Boolean
        Get
            Return Me.m_definitief
        End Get
        Set(value As Boolean)
            Me.m_definitief = value
        End Set
    End Property

    ' CONSTRUCTORS ==============================================================='

    Public Sub New(context As EbContext)
        ' All numeric fields start at 0, Boekingsdatum starts at the Date default, Definitief
        ' starts False and Omschrijving starts as Nothing until someone sets them.
        MyBase.New(context)
    End Sub

    Public Sub New(context As EbContext, dr As DataRow)
        MyBase.New(context)
        ' If dr is Nothing, for example when GetById finds no row, the object is still built and
        ' stays empty with Betalingnr 0.
        FillByDatarow(dr)
    End Sub

    ' PRIVATE SUBS ==============================================================='

    Private Sub FillByDatarow(dr As DataRow)
        ' A Nothing row is silently ignored rather than raising an error, which is what lets
        ' GetById return an empty object for an unknown key.
        If dr IsNot Nothing Then
            ' The key and InternFactuurnr are written straight to their fields, because Betalingnr
            ' has no setter. The other columns go through setters that only assign. Every column
            ' must be present and non-null: a missing column makes the DataRow indexer throw, and
            ' CType of DBNull throws InvalidCastException.
            m_betalingnr = CType(dr("Betalingnr"), Integer)
            m_internFactuurnr = CType(dr("InternFactuurnr"), Integer)
            Me.Mutatienr = CType(dr("Mutatienr"), Integer)
            Me.Filiaalnr = CType(dr("Filiaalnr"), Integer)
            Me.Crediteurnr = CType(dr("Crediteurnr"), Integer)
            Me.Factuurnr = CType(dr("Factuurnr"), Integer)
            Me.Boekingsdatum = CType(dr("Boekingsdatum"), Date)
            Me.Dagboeknr = CType(dr("Dagboeknr"), Integer)
            Me.Omschrijving = CType(dr("Omschrijving"), String)
            Me.Journaalnr = CType(dr("Journaalnr"), Integer)
            Me.Boekstuknr = CType(dr("Boekstuknr"), Integer)
            Me.BedragBetaald = CType(dr("BedragBetaald"), Decimal)
            Me.Definitief = CType(dr("Definitief"), Boolean)
        End If
    End Sub

    ' PRIVATE METHODS ============================================================'

    Private Shared Function GetDatarowById(context As EbContext, betalingnr As Integer) As DataRow
        ' The SQL text comes from the resource file. Exists treats a Nothing result from
        ' GetFirstDataRow as "no such payment".
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbCrediteurBetalingById, False, context.ConnectionString)
        cmd.AddSqlParameter("@betalingnr", betalingnr)
        Return cmd.GetFirstDataRow
    End Function

    ' PUBLIC METHODS ============================================================'

    Public Function Save(connection As ExtSqlConnection) As Integer
        ' The command uses the context's connection string by default. When the caller passes a
        ' connection, it replaces that default, so the save runs on that connection together with
        ' the caller's other work.
        Dim cmd As New ExtSqlCommand("EbCrediteurBetalingSave", True, Me.Context.ConnectionString)
        If connection IsNot Nothing Then
            cmd.Connection = connection
        End If

        cmd.AddSqlParameter("@betalingnr", Me.Betalingnr)
        cmd.AddSqlParameter("@internFactuurnr", Me.InternFactuurnr)
        cmd.AddSqlParameter("@mutatienr", Me.Mutatienr)
        cmd.AddSqlParameter("@filiaalnr", Me.Filiaalnr)
        cmd.AddSqlParameter("@crediteurnr", Me.Crediteurnr)
        cmd.AddSqlParameter("@factuurnr", Me.Factuurnr)
        cmd.AddSqlParameter("@boekingsdatum", Me.Boekingsdatum)
        cmd.AddSqlParameter("@dagboeknr", Me.Dagboeknr)
        ' Omschrijving is sent as NVarChar with size 50; the other parameters get their type from
        ' the value passed.
        cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, Me.Omschrijving)
        cmd.AddSqlParameter("@journaalnr", Me.Journaalnr)
        cmd.AddSqlParameter("@boekstuknr", Me.Boekstuknr)
        cmd.AddSqlParameter("@bedragBetaald", Me.BedragBetaald)
        cmd.AddSqlParameter("@definitief", Me.Definitief)
        ' Medewerkernr is not stored on the payment. It is taken from the context at save time, so
        ' it reflects whoever is saving now.
        cmd.AddSqlParameter("@medewerkernr", Me.Context.Medewerkernr)

        ' This captures the procedure's RETURN status, which is separate from the row count that
        ' ExecuteNonQuery returns.
        Dim returnValueParameter As New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
        returnValueParameter.Direction = ParameterDirection.ReturnValue
        cmd.Parameters.Add(returnValueParameter)

        Dim affected = cmd.ExecuteNonQuery()

        ' The status is only readable after execution, so the check comes after the call has run.
        ' For example, a status of -10 raises CrediteurBetalingKanNietGewijzigdWorden, while any
        ' other status, such as 0, is ignored and the affected count is returned.
        Dim returnValue As SqlTypes.SqlInt32 = returnValueParameter.SqlValue
        If returnValue.Value = -10 Then
            Throw New EbException(EbExceptionCode.CrediteurBetalingKanNietGewijzigdWorden, "De crediteurbetaling is al definitief.")
        End If

        Return affected
    End Function

    ''' <summary>
    ''' This follows the same pattern as Save but is Shared and needs only the key, so a payment can
    ''' be deleted without loading it first.
    ''' </summary>
    Public Shared Function Delete(context As EbContext, connection As ExtSqlConnection, betalingnr As Integer) As Integer
        Dim cmd As New ExtSqlCommand("EbCrediteurBetalingDelete", True, context.ConnectionString)
        If connection IsNot Nothing Then
            cmd.Connection = connection
        End If

        cmd.AddSqlParameter("@betalingnr", betalingnr)

        Dim returnValueParameter As New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
        returnValueParameter.Direction = ParameterDirection.ReturnValue
        cmd.Parameters.Add(returnValueParameter)

        Dim affected = cmd.ExecuteNonQuery()

        Dim returnValue As SqlTypes.SqlInt32 = returnValueParameter.SqlValue
        ' Here -10 is mapped to a different code, CrediteurBetalingKanNietVerwijderdWorden, so
        ' callers can tell a blocked delete from a blocked save.
        If returnValue.Value = -10 Then
            Throw New EbException(EbExceptionCode.CrediteurBetalingKanNietVerwijderdWorden, "De crediteurbetaling is al definitief.")
        End If

        Return affected
    End Function

    Public Shared Function GetById(context As EbContext, betalingnr As Integer) As EbCrediteurBetaling
        ' This never returns Nothing: an unknown betalingnr gives an empty object with Betalingnr
        ' 0. Call Exists first if that distinction matters.
        Return New EbCrediteurBetaling(context, GetDatarowById(context, betalingnr))
    End Function

    Public Shared Function GetByMutatienr(context As EbContext, mutatienr As Integer) As BindingList(Of EbCrediteurBetaling)
        Dim bl As New BindingList(Of EbCrediteurBetaling)
        ' Here the connection string is set through the object initializer instead of the
        ' constructor arguments that the other methods use.
        Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbCrediteurBetalingByMutatienr) With {.ConnectionString = context.ConnectionString}
        cmd.AddSqlParameter("@mutatienr", mutatienr)
        ' One payment object is created per returned row, in the order the statement returns them.
        ' If no rows match, the result is an empty list rather than Nothing.
        Dim dt As DataTable = cmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            bl.Add(New EbCrediteurBetaling(context, dr))
        Next

        Return bl
    End Function

    Public Shared Function Exists(context As EbContext, betalingnr As Integer) As Boolean
        ' This runs the same query as GetById and throws the row away, so calling Exists and then
        ' GetById queries the database twice.
        Return GetDatarowById(context, betalingnr) IsNot Nothing
    End Function

End Class

End Namespace
