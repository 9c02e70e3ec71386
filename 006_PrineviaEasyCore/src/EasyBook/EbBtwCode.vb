Imports Prinevia.Common.Extensions
Imports Prinevia.QuickORM

Namespace EasyBook
    ''' <summary>
    ''' VAT code with its percentage and three ledger account numbers. Every shared function runs on
    ''' the ConnectionString of the EbContext passed in.
    ''' </summary>
    Public Class EbBTWCode
        ''' <summary>
        ''' The six backing fields have no checks in their setters, so any code, percentage or
        ''' account number set through the properties is kept as given until Save sends it to the
        ''' database.
        ''' </summary>
        Private m_btwcode As Integer
        Private m_omschrijving As String
        Private m_percentage As Decimal
        Private m_grootboekBTWInkoop As Integer
        Private m_grootboekOmzetBTWVerkoop As Integer
        Private m_grootboekBTWVerkoop As Integer

        Public Property Btwcode As Integer
            Get
                Return m_btwcode
            End Get
            Set(value As Integer)
                m_btwcode = value
            End Set
        End Property

        Public Property Omschrijving As String
            Get
                Return m_omschrijving
            End Get
            Set(value As String)
                m_omschrijving = value
            End Set
        End Property

        Public Property Percentage As Decimal
            Get
                Return m_percentage
            End Get
            Set(value As Decimal)
                m_percentage = value
            End Set
        End Property

        Public Property GrootboekBTWInkoop As Integer
            Get
                Return m_grootboekBTWInkoop
            End Get
            Set(value As Integer)
                m_grootboekBTWInkoop = value
            End Set
        End Property

        Public Property GrootboekOmzetBTWVerkoop As Integer
            Get
                Return m_grootboekOmzetBTWVerkoop
            End Get
            Set(value As Integer)
                m_grootboekOmzetBTWVerkoop = value
            End Set
        End Property

        Public Property GrootboekBTWVerkoop As Integer
            Get
                Return m_grootboekBTWVerkoop
            End Get
            Set(value As Integer)
                m_grootboekBTWVerkoop = value
            End Set
        End Property

        ''' <summary>
        ''' For example, code 2 with percentage 21 gives "2. (21%)". Percentage.ToString follows the
        ''' current culture, so 9.5 shows as "9,5" under nl-NL.
        ''' </summary>
        Public ReadOnly Property CodeMetPercentage As String
            Get
                Return Btwcode.ToString() & ". (" & Percentage.ToString() & "%)"
            End Get
        End Property

        ''' <summary>
        ''' Leaves every field at its default: zero for the code, percentage and three account
        ''' numbers, Nothing for Omschrijving.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The arguments are positional and FillByDatarow passes the columns in this same order.
        ''' The three account numbers are all Integer, so swapping two of them still compiles and
        ''' silently files amounts on the wrong account.
        ''' </summary>
        Public Sub New(btwcode As Integer, omschrijving As String, percentage As Decimal,
            grootboekBTWInkoop As Integer, grootboekOmzetBTWVerkoop As Integer, grootboekBTWVerkoop As Integer)
            m_btwcode = btwcode
            m_omschrijving = omschrijving
            m_percentage = percentage
            m_grootboekBTWInkoop = grootboekBTWInkoop
            m_grootboekOmzetBTWVerkoop = grootboekOmzetBTWVerkoop
            m_grootboekBTWVerkoop = grootboekBTWVerkoop
        End Sub

        ''' <summary>
        ''' Nothing in gives Nothing out. A DBNull in any of the six columns makes the conversion
        ''' throw InvalidCastException.
        ''' </summary>
        Private Shared Function FillByDatarow(dr As System.Data.DataRow) As EbBTWCode
            ' The column names must match the result set of the SQL resources. The DataRow indexer
            ' throws ArgumentException for a name the row does not contain.
            Return If(dr Is Nothing, Nothing, New EbBTWCode(
                CInt(dr("Btwcode")),
                CStr(dr("Omschrijving")),
                CDec(dr("Percentage")),
                CInt(dr("GrootboekBTWInkoop")),
                CInt(dr("GrootboekOmzetBTWVerkoop")),
                CInt(dr("GrootboekBTWVerkoop"))
            ))
        End Function

        ''' <summary>
        ''' GetById and Exists both go through here, so one lookup statement serves reading and
        ''' existence checks. Both callers treat a Nothing result as "no such code".
        ''' </summary>
        Private Shared Function GetDatarowById(context As EbContext, btwcode As Integer) As System.Data.DataRow
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbBTWCodeById, False, context.ConnectionString)
            cmd.AddSqlParameter("@btwcode", btwcode)
            Return cmd.GetFirstDataRow()
        End Function

        ''' <summary>
        ''' The search text is bound as a parameter rather than spliced into the SQL, so quotes in
        ''' it do not change the statement.
        ''' </summary>
        Private Shared Function GetDatatableByZoekString(context As EbContext, zoekString As String) As System.Data.DataTable
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbBTWCode, False, context.ConnectionString)
            ' The search text is wrapped in % on both sides for a contains-style LIKE match.
            cmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))
            Return cmd.GetDataTable()
        End Function

        ''' <summary>
        ''' Unlike the other methods, which pass a resource statement with False, this one passes
        ''' the fixed name "EbBTWCodeSave" with True.
        ''' </summary>
        Public Shared Function Save(context As EbContext, item As EbBTWCode) As Integer
            ' Omschrijving is sent as NVarChar(50), and the employee number comes from the context
            ' rather than the item. Returns the ExecuteNonQuery result.
            Dim cmd As New ExtSqlCommand("EbBTWCodeSave", True, context.ConnectionString)
            ' If item is Nothing, the first member access inside the With block throws
            ' NullReferenceException before anything reaches the database.
            With item
                cmd.AddSqlParameter("@btwcode", .Btwcode)
                cmd.AddSqlParameter("@omschrijving", System.Data.SqlDbType.NVarChar, 50, .Omschrijving)
                cmd.AddSqlParameter("@percentage", .Percentage)
                cmd.AddSqlParameter("@grootboekBTWInkoop", .GrootboekBTWInkoop)
                cmd.AddSqlParameter("@grootboekOmzetBTWVerkoop", .GrootboekOmzetBTWVerkoop)
                cmd.AddSqlParameter("@grootboekBTWVerkoop", .GrootboekBTWVerkoop)
                cmd.AddSqlParameter("@medewerkernr", context.Medewerkernr)
            End With
            Return cmd.ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' Returns the ExecuteNonQuery result unchanged, and the code takes no other action when no
        ''' row matches.
        ''' </summary>
        Public Shared Function Delete(context As EbContext, btwcode As Integer) As Integer
            Dim cmd As New ExtSqlCommand(My.Resources.SqlStatements.DeleteEbBTWCodeById, False, context.ConnectionString)
            cmd.AddSqlParameter("@btwcode", btwcode)
            Return cmd.ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' A missing row flows through FillByDatarow as Nothing, so callers must check for Nothing
        ''' before using the result.
        ''' </summary>
        Public Shared Function GetById(context As EbContext, btwcode As Integer) As EbBTWCode
            Return FillByDatarow(GetDatarowById(context, btwcode))
        End Function

        ''' <summary>
        ''' Fetches the same row as GetById but only tests whether it exists.
        ''' </summary>
        Public Shared Function Exists(context As EbContext, btwcode As Integer) As Boolean
            ' The row is not converted here, so a row holding DBNull in one of its columns still
            ' counts as existing even though GetById would throw on it.
            Dim dr As System.Data.DataRow = GetDatarowById(context, btwcode)
            Return dr IsNot Nothing
        End Function

        Public Shared Function Find(context As EbContext, zoekString As String) As System.Collections.Generic.List(Of EbBTWCode)
            ' The list starts empty and is returned even when nothing matches, so callers get an
            ' empty list rather than Nothing.
            Dim itemslist As New System.Collections.Generic.List(Of EbBTWCode)
            Dim dt As System.Data.DataTable = GetDatatableByZoekString(context, zoekString)
            For Each dr As System.Data.DataRow In dt.Rows
                ' Each row is converted in table order. One bad row, such as a DBNull in any
                ' column, throws out of the loop, and no partial list is returned.
                itemslist.Add(FillByDatarow(dr))
            Next
            Return itemslist
        End Function

        ''' <summary>
        ''' Unlike GetById, a missing row throws EbException instead of returning Nothing.
        ''' </summary>
        Public Shared Function GetNul(context As EbContext) As EbBTWCode
            ' The statement takes no parameters. Only the first returned row is used.
            Dim dr As System.Data.DataRow = New ExtSqlCommand(My.Resources.SqlStatements.GetEbBtwCodeNul, False,
                context.ConnectionString).GetFirstDataRow()
            If dr Is Nothing Then
                ' Callers that need the zero-rate code catch EbException here instead of testing
                ' for Nothing as they would after GetById.
                Throw New EbException("Btw code nul niet gevonden.")
            End If
            Return FillByDatarow(dr)
        End Function
    End Class
End Namespace
