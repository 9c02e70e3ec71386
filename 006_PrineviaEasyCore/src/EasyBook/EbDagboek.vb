' Represents journals (dagboeken) and reads and writes them through SQL statements kept in the
' resources and through the EbDagboekSave stored procedure. Shared methods load rows with
' GetFirstDataRow or GetDataTable and turn each row into an instance through FillByDatarow.
' Several lookups depend on configuration: the SpecialeDagboeken option lists further option
' names, and each of those holds a journal number that Find, GetById and GetSpecialeDagboeken can
' exclude or return. The purchase, sales and opening-balance journals are each identified by a
' single configured number.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Prinevia.QuickORM

Namespace EasyBook

    Public Class EbDagboek

#Region " Properties "

        Private m_dagboeknr As Integer
        Public Property Dagboeknr As Integer
            Get
                Return m_dagboeknr
            End Get
            Set(ByVal value As Integer)
                m_dagboeknr = value
            End Set
        End Property

        Private m_omschrijving As String
        Public Property Omschrijving As String
            Get
                Return m_omschrijving
            End Get
            Set(ByVal value As String)
                m_omschrijving = value
            End Set
        End Property

        Private m_grootboeknr As Integer
        Public Property Grootboeknr As Integer
            Get
                Return m_grootboeknr
            End Get
            Set(ByVal value As Integer)
                m_grootboeknr = value
            End Set
        End Property

        Private m_VerkorteOmschrijving As String
        Public Property VerkorteOmschrijving As String
            Get
                Return m_VerkorteOmschrijving
            End Get
            Set(ByVal value As String)
                m_VerkorteOmschrijving = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only and not sent by Save, so it is only ever filled from a database row through
        ''' the full constructor.
        ''' </summary>
        Private m_VerkorteOmschrijvingGrootboek As String
        Public ReadOnly Property VerkorteOmschrijvingGrootboek As String
            Get
                Return m_VerkorteOmschrijvingGrootboek
            End Get
        End Property

        Private m_bankGironr As String
        Public Property BankGironr As String
            Get
                Return m_bankGironr
            End Get
            Set(ByVal value As String)
                m_bankGironr = value
            End Set
        End Property

        ''' <summary>
        ''' Like the short ledger description, this is only set by the constructor and is never
        ''' written back by Save.
        ''' </summary>
        Private m_boekingsbuffer As Boolean
        Public ReadOnly Property Boekingsbuffer As Boolean
            Get
                Return m_boekingsbuffer
            End Get
        End Property

#End Region

#Region " Constructors "

        Public Sub New()
        End Sub

        Public Sub New(dagboeknr As Integer, omschrijving As String, grootboeknr As Integer, verkorteOmschrijving As String, verkorteOmschrijvingGrootboek As String, bankGironr As String, boekingsbuffer As Boolean)
            m_dagboeknr = dagboeknr
            m_omschrijving = omschrijving
            m_grootboeknr = grootboeknr
            m_VerkorteOmschrijving = verkorteOmschrijving
            m_VerkorteOmschrijvingGrootboek = verkorteOmschrijvingGrootboek
            m_bankGironr = bankGironr
            m_boekingsbuffer = boekingsbuffer
        End Sub

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' Converts each column implicitly to the constructor's parameter types, so every named
        ''' column must exist in the row. A Nothing row gives Nothing, which GetById relies on to
        ''' detect a missing journal.
        ''' </summary>
        Private Shared Function FillByDatarow(dr As DataRow) As EbDagboek
            If dr IsNot Nothing Then
                Return New EbDagboek(dr("Dagboeknr"), dr("Omschrijving"), dr("Grootboeknr"), dr("VerkorteOmschrijving"), dr("VerkorteOmschrijvingGrootboek"), dr("BankGironr"), dr("Boekingsbuffer"))
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns whatever GetFirstDataRow gives. Exists and GetById treat a Nothing result as "no
        ''' such journal".
        ''' </summary>
        Private Shared Function GetDatarowById(context As EbContext, dagboeknr As Integer) As DataRow
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDagboekById, False, context.ConnectionString)
            cmd.AddSqlParameter("@dagboeknr", dagboeknr)
            Return cmd.GetFirstDataRow
        End Function

        ''' <summary>
        ''' Two-level lookup: the SpecialeDagboeken value is a comma list of option names, and each
        ''' name is looked up again to get the actual journal number. For example, a value with two
        ''' names yields at most two numbers, and names that have no value are skipped. Returns an
        ''' empty array when the top option is not set.
        ''' </summary>
        Private Shared Function GetSpecialeDagboeknrs(context As EbContext) As String()
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.SpecialeDagboeken)
            If config Is Nothing Then Return New String() {}
            Dim s As String() = config.ToString.Split(","c)
            Dim nrs As New List(Of String)
            For i As Integer = 0 To s.Length - 1
                config = EbConfiguratie.GetWaarde(context, s(i))
                If config IsNot Nothing Then nrs.Add(config.ToString)
            Next
            Return nrs.ToArray
        End Function

        ''' <summary>
        ''' Wraps the search text in % on both sides so it matches anywhere in the searched text.
        ''' </summary>
        Private Shared Function GetDatatableByZoekString(context As EbContext, zoekString As String, filterSpecialeDagboeken As Boolean) As DataTable
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbDagboek, False, context.ConnectionString)
            cmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))
            ' Each special number gets its own parameter (@dagboek0, @dagboek1, ...) instead of
            ' being pasted into the SQL text.
            If filterSpecialeDagboeken Then
                Dim nrs As String() = GetSpecialeDagboeknrs(context)
                Dim names(nrs.Length - 1) As String
                For i As Integer = 0 To nrs.Length - 1
                    names(i) = "@dagboek" & i
                    cmd.AddSqlParameter(names(i), nrs(i))
                Next
                ' The clause is only added when there are numbers, because an empty NOT IN () list
                ' is invalid SQL. The statement text must accept a trailing AND condition.
                If nrs.Length > 0 Then cmd.CommandText &= String.Format(" AND (EbDagboek.Dagboeknr NOT IN ({0}))", Join(names, ","))
            End If
            Return cmd.GetDataTable
        End Function

#End Region

#Region " Shared Methods "

        ''' <summary>
        ''' Returns the number of rows affected, so 0 means nothing matched.
        ''' </summary>
        Public Shared Function Delete(context As EbContext, dagboeknr As Integer) As Integer
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.DeleteEbDagboekById, False, context.ConnectionString)
            cmd.AddSqlParameter("@dagboeknr", dagboeknr)
            Return cmd.ExecuteNonQuery()
        End Function

        Public Shared Function Exists(context As EbContext, dagboeknr As Integer) As Boolean
            Return GetDatarowById(context, dagboeknr) IsNot Nothing
        End Function

        ''' <summary>
        ''' Builds one object per returned row, in the order the query returns them. When the flag
        ''' is set, the configured special journals are left out.
        ''' </summary>
        Public Shared Function Find(context As EbContext, zoekString As String, Optional filterSpecialeDagboeken As Boolean = False) As BindingList(Of EbDagboek)
            Dim items As New BindingList(Of EbDagboek)
            Dim dt As DataTable = GetDatatableByZoekString(context, zoekString, filterSpecialeDagboeken)
            Dim dr As DataRow
            For Each dr In dt.Rows
                items.Add(FillByDatarow(dr))
            Next
            Return items
        End Function

        ''' <summary>
        ''' Throws DagboekBestaatNiet when no row exists. With the filter set, it also throws
        ''' DagBoekMagNietGekozenWorden when the number is one of the special journals.
        ''' </summary>
        Public Shared Function GetById(context As EbContext, dagboeknr As Integer, Optional filterSpecialeDagboeken As Boolean = False) As EbDagboek
            Dim i As EbDagboek = FillByDatarow(GetDatarowById(context, dagboeknr))
            If i Is Nothing Then
                Throw New EbException(EbExceptionCode.DagboekBestaatNiet, "Dagboek niet gevonden.")
            End If
            If filterSpecialeDagboeken Then
                For Each s As String In GetSpecialeDagboeknrs(context)
                    ' Val turns the configured text into a number before comparing, so "12"
                    ' matches journal 12.
                    If i.Dagboeknr = Val(s) Then
                        Throw New EbException(EbExceptionCode.DagBoekMagNietGekozenWorden, "Dagboek mag niet gekozen worden.")
                    End If
                Next
            End If
            Return i
        End Function

        ''' <summary>
        ''' Sends only the editable fields. The two read-only values are not parameters, and the
        ''' current employee number from the context is added. Returns the affected row count.
        ''' </summary>
        Public Shared Function Save(context As EbContext, item As EbDagboek) As Integer
            Dim cmd As New ExtSqlCommand("EbDagboekSave", True, context.ConnectionString)
            With item
                cmd.AddSqlParameter("@dagboeknr", .Dagboeknr)
                cmd.AddSqlParameter("@omschrijving", SqlDbType.NVarChar, 50, .Omschrijving)
                cmd.AddSqlParameter("@grootboeknr", .Grootboeknr)
                cmd.AddSqlParameter("@verkorteOmschrijving", SqlDbType.NVarChar, 50, .VerkorteOmschrijving)
                cmd.AddSqlParameter("@bankGironr", SqlDbType.NVarChar, 32, .BankGironr)
                cmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
            End With
            Return cmd.ExecuteNonQuery()
        End Function

        Public Shared Function GetSpecialeDagboeken(context As EbContext) As BindingList(Of EbDagboek)
            Dim items As New BindingList(Of EbDagboek)
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbDagboekByDagboeknrs, False, context.ConnectionString)
            ' All special numbers travel in one parameter joined by "|". If none are configured,
            ' an empty string is sent.
            cmd.AddSqlParameter("@dagboeken", Join(GetSpecialeDagboeknrs(context), "|"))
            For Each dr As DataRow In cmd.GetDataTable.Rows
                items.Add(FillByDatarow(dr))
            Next
            Return items
        End Function

        ''' <summary>
        ''' False when the sales journal option is not configured; otherwise compares the configured
        ''' number with the given one.
        ''' </summary>
        Public Shared Function DagboekIsVerkoopboek(context As EbContext, dagboeknr As Integer) As Boolean
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.DagboekVerkopen)
            If config Is Nothing Then
                Return False
            Else
                Return config.ToInt = dagboeknr
            End If
        End Function

        Public Shared Function DagboekIsInkoopboek(context As EbContext, dagboeknr As Integer) As Boolean
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.DagboekInkopen)
            If config Is Nothing Then
                Return False
            Else
                Return config.ToInt = dagboeknr
            End If
        End Function

        Public Shared Function DagboekIsBeginbalans(context As EbContext, dagboeknr As Integer) As Boolean
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.DagboekBeginBalans)
            If config Is Nothing Then
                Return False
            Else
                Return config.ToInt = dagboeknr
            End If
        End Function

        ''' <summary>
        ''' Nothing when no purchase journal is configured. A configured number with no matching row
        ''' makes GetById throw, and the special-journal filter is explicitly off.
        ''' </summary>
        Public Shared Function GetInkoopboek(context As EbContext) As EbDagboek
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.DagboekInkopen)
            If config Is Nothing Then
                Return Nothing
            Else
                Return GetById(context, config.ToInt, False)
            End If
        End Function

        ''' <summary>
        ''' Same pattern as GetInkoopboek, but driven by the sales journal option.
        ''' </summary>
        Public Shared Function GetVerkoopboek(context As EbContext) As EbDagboek
            Dim config As EbConfiguratie = EbConfiguratie.GetWaarde(context, EbConfiguratieOptie.DagboekVerkopen)
            If config Is Nothing Then
                Return Nothing
            Else
                Return GetById(context, config.ToInt, False)
            End If
        End Function

#End Region

    End Class

End Namespace
