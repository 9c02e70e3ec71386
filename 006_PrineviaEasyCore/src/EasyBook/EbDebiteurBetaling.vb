' Represents a debtor payment and stores it through the EbDebiteurBetalingSave and
' EbDebiteurBetalingDelete stored procedures. Reads go through resource SQL statements and the
' DataRow constructor. Both write methods accept an optional existing connection and read the
' procedure's return value. A return value of -10 means the payment is already final, and they
' turn it into an EbException. The context passed to every constructor supplies the connection
' string and the employee number used by Save.
Imports Prinevia.QuickORM
Imports System.ComponentModel
Imports Prinevia.Common

Namespace EasyBook

    Public Class EbDebiteurBetaling
        Inherits EbObject

#Region " Properties "

        ''' <summary>
        ''' -1 marks a payment that has no database row yet. It is only overwritten from a row, so a
        ''' new object sends -1 to the save procedure.
        ''' </summary>
        Private m_betalingnr As Integer = -1
        Public ReadOnly Property Betalingnr As Integer
            Get
                Return m_betalingnr
            End Get
        End Property

        Private m_internFactuurnr As Integer
        Public Property InternFactuurnr As Integer
            Get
                Return m_internFactuurnr
            End Get
            Set(value As Integer)
                m_internFactuurnr = value
            End Set
        End Property

        Public Property Mutatienr As Integer

        Public Property Filiaalnr As Integer

        Public Property Debiteurnr As Integer

        Public Property Factuurnr As Integer

        ''' <summary>
        ''' Defaults to today's date without a time part.
        ''' </summary>
        Private m_boekingsdatum As Date = Date.Now.Date
        Public Property Boekingsdatum As Date
            Get
                Return m_boekingsdatum
            End Get
            Set(ByVal value As Date)
                m_boekingsdatum = value
            End Set
        End Property

        Public Property Dagboeknr As Integer

        Public Property Omschrijving As String

        Public Property Journaalnr As Integer

        Public Property Boekstuknr As Integer

        Public Property BedragBetaald As Decimal

        Public Property Definitief As Boolean

#End Region

#Region " Constructors "

        Public Sub New(context As EbContext)
            MyBase.New(context)
        End Sub

        ''' <summary>
        ''' A Nothing row leaves all defaults in place. As a result, GetById for an unknown number
        ''' returns an object with Betalingnr -1 instead of Nothing.
        ''' </summary>
        Public Sub New(context As EbContext, dr As DataRow)
            MyBase.New(context)
            FillByDatarow(dr)
        End Sub

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' Every listed column must be present and convertible to its property's type.
        ''' </summary>
        Private Sub FillByDatarow(dr As DataRow)
            If dr IsNot Nothing Then
                m_betalingnr = dr("Betalingnr")
                m_internFactuurnr = dr("InternFactuurnr")
                Me.Mutatienr = dr("Mutatienr")
                Me.Filiaalnr = dr("Filiaalnr")
                Me.Debiteurnr = dr("Debiteurnr")
                Me.Factuurnr = dr("Factuurnr")
                Me.Boekingsdatum = dr("Boekingsdatum")
                Me.Dagboeknr = dr("Dagboeknr")
                Me.Omschrijving = dr("Omschrijving")
                Me.Journaalnr = dr("Journaalnr")
                Me.Boekstuknr = dr("Boekstuknr")
                Me.BedragBetaald = dr("BedragBetaald")
                Me.Definitief = dr("Definitief")
            End If
        End Sub

#End Region

#Region " Public Methods "

        ''' <summary>
        ''' When a connection is given it replaces the one built from the context's connection
        ''' string, so the save runs on the caller's connection.
        ''' </summary>
        Public Function Save(connection As ExtSqlConnection) As Integer
            Dim cmd As New ExtSqlCommand("EbDebiteurBetalingSave", True, Me.Context.ConnectionString)
            If connection IsNot Nothing Then cmd.Connection = connection

            cmd.AddSqlParameter("@betalingnr", Me.Betalingnr)
            cmd.AddSqlParameter("@internfactuurnr", Me.InternFactuurnr)
            cmd.AddSqlParameter("@mutatienr", Me.Mutatienr)
            cmd.AddSqlParameter("@filiaalnr", Me.Filiaalnr)
            cmd.AddSqlParameter("@debiteurnr", Me.Debiteurnr)
            cmd.AddSqlParameter("@factuurnr", Me.Factuurnr)
            cmd.AddSqlParameter("@boekingsdatum", Me.Boekingsdatum)
            cmd.AddSqlParameter("@dagboeknr", Me.Dagboeknr)
            cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, Me.Omschrijving)
            cmd.AddSqlParameter("@journaalnr", Me.Journaalnr)
            cmd.AddSqlParameter("@boekstuknr", Me.Boekstuknr)
            cmd.AddSqlParameter("@bedragBetaald", Me.BedragBetaald)
            cmd.AddSqlParameter("@definitief", Me.Definitief)

            cmd.AddSqlParameter("@medewerkernr", Me.Context.Medewerkernr)

            ' The procedure's RETURN value is captured here. It carries the "already final"
            ' status, separate from the affected-row count.
            Dim rvCheck As SqlClient.SqlParameter = New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
            rvCheck.Direction = ParameterDirection.ReturnValue
            cmd.Parameters.Add(rvCheck)

            Dim ra As Integer = cmd.ExecuteNonQuery()

            ' The check runs after execution, so the caller gets an exception rather than a row
            ' count when the procedure reports -10.
            If DirectCast(rvCheck.SqlValue, SqlTypes.SqlInt32).Value = -10 Then
                Throw New EbException(EbExceptionCode.DebiteurBetalingKanNietGewijzigdWorden, "De debiteurbetaling is al definitief.")
            End If

            Return ra
        End Function

#End Region

#Region " Shared Methods "

        Private Shared Function GetDatarowById(context As EbContext, betalingnr As Integer) As DataRow
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDebiteurBetalingById, False, context.ConnectionString)
            cmd.AddSqlParameter("@betalingnr", betalingnr)
            Return cmd.GetFirstDataRow
        End Function

        ''' <summary>
        ''' Uses the same connection override and -10 return-value convention as Save. The failure
        ''' is reported with the delete-specific exception code.
        ''' </summary>
        Public Shared Function Delete(context As EbContext, connection As ExtSqlConnection, betalingnr As Integer) As Integer
            Dim cmd As New ExtSqlCommand("EbDebiteurBetalingDelete", True, context.ConnectionString)
            If connection IsNot Nothing Then cmd.Connection = connection

            cmd.AddSqlParameter("@betalingnr", betalingnr)

            Dim rvCheck As SqlClient.SqlParameter = New SqlClient.SqlParameter("@returnValue", SqlDbType.Int)
            rvCheck.Direction = ParameterDirection.ReturnValue
            cmd.Parameters.Add(rvCheck)

            Dim ra As Integer = cmd.ExecuteNonQuery()

            If DirectCast(rvCheck.SqlValue, SqlTypes.SqlInt32).Value = -10 Then
                Throw New EbException(EbExceptionCode.DebiteurBetalingKanNietVerwijderdWorden, "De debiteurbetaling is al definitief.")
            End If

            Return ra
        End Function

        Public Shared Function GetById(context As EbContext, betalingnr As Integer) As EbDebiteurBetaling
            Return New EbDebiteurBetaling(context, GetDatarowById(context, betalingnr))
        End Function

        ''' <summary>
        ''' Builds the command with its connection string set through an object initializer instead
        ''' of the constructor form used elsewhere. Returns one payment per row.
        ''' </summary>
        Public Shared Function GetByMutatienr(context As EbContext, mutatienr As Integer) As BindingList(Of EbDebiteurBetaling)
            Dim items As New BindingList(Of EbDebiteurBetaling)
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDebiteurBetalingByMutatienr) With {.ConnectionString = context.ConnectionString}
            cmd.AddSqlParameter("@mutatienr", mutatienr)
            Dim dt As DataTable = cmd.GetDataTable
            For Each dr As DataRow In dt.Rows
                items.Add(New EbDebiteurBetaling(context, dr))
            Next
            Return items
        End Function

        ''' <summary>
        ''' True only when GetFirstDataRow returns a row for the number.
        ''' </summary>
        Public Shared Function Exists(context As EbContext, betalingnr As Integer) As Boolean
            Return GetDatarowById(context, betalingnr) IsNot Nothing
        End Function

#End Region

    End Class

End Namespace
