' Runs a SELECT statement and returns its result as a single DataRow, an AtlDataTable, a DataTable
' or a DataView. Every builder takes the same path: record the SQL in AtlDbConnection.PendingSql,
' use the given AtlDbConnection's connection and transaction or else the shared connection, apply
' the shared CommandTimeout and fill through a SqlDataAdapter. Zero rows give Nothing unless an
' empty table is requested. Every error is rethrown wrapped in a plain Exception with the original
' as InnerException.
Imports System.Data.SqlClient

Namespace Legacy.Database

    Public Class AtlDbFunctions

        ''' <summary>
        ''' Returns only the first row. pMultipleRowsFound is set to True when more rows came back
        ''' but is never reset, so a ByRef caller must start it at False. Example: three rows give
        ''' row 0 and the flag True; zero rows give Nothing and leave the flag as it was.
        ''' </summary>
        Public Shared Function BuildDataRow(ByVal pSql As String, Optional pConnection As AtlDbConnection = Nothing, Optional ByRef pMultipleRowsFound As Boolean = False) As DataRow
            Dim dsLocal As New DataSet()
            AtlDbConnection.PendingSql = pSql
            Dim adpLocal As SqlDataAdapter
            Try
                Dim SqlConnection As SqlConnection
                ' With no AtlDbConnection, SharedSqlConnection is used and no transaction is
                ' attached, even if PendingTransaction is set.
                If pConnection Is Nothing Then
                    SqlConnection = AtlDbConnection.SharedSqlConnection
                Else
                    SqlConnection = pConnection.SqlConnection
                End If
                adpLocal = New SqlDataAdapter(pSql, SqlConnection)
                If pConnection IsNot Nothing Then
                    If pConnection.Transaction IsNot Nothing Then
                        adpLocal.SelectCommand.Transaction = pConnection.Transaction
                    End If
                End If
                ' Fill opens a closed connection itself and closes it again afterwards, while an
                ' already open connection stays open. So the builders also work on a connection
                ' that was never opened.
                adpLocal.SelectCommand.CommandTimeout = AtlDbConnection.CommandTimeout
                adpLocal.Fill(dsLocal, "ff")
                If (dsLocal.Tables("ff").Rows.Count > 0) Then
                    If dsLocal.Tables("ff").Rows.Count > 1 Then
                        pMultipleRowsFound = True
                    End If
                    ' The returned row still belongs to the filled table, so its Table property
                    ' reaches the other rows too.
                    Return (dsLocal.Tables("ff").Rows(0))
                Else
                    Return Nothing
                End If
            Catch excErr As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As SqlException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            End Try
        End Function

        ''' <summary>
        ''' Works like BuildDataTable but fills an AtlDataTable. With pGiveEmptyDataTable True, a
        ''' zero-row result returns the empty table instead of Nothing.
        ''' </summary>
        Public Shared Function BuildALDETOR_DataTable(ByVal pSql As String, Optional pConnection As AtlDbConnection = Nothing, Optional pGiveEmptyDataTable As Boolean = False) As AtlDataTable
            Dim dtaLocal As New AtlDataTable
            AtlDbConnection.PendingSql = pSql
            Dim adpLocal As SqlDataAdapter
            Try
                Dim SqlConnection As SqlConnection
                If pConnection Is Nothing Then
                    SqlConnection = AtlDbConnection.SharedSqlConnection
                Else
                    SqlConnection = pConnection.SqlConnection
                End If
                adpLocal = New SqlDataAdapter(pSql, SqlConnection)
                If pConnection IsNot Nothing Then
                    If pConnection.Transaction IsNot Nothing Then
                        adpLocal.SelectCommand.Transaction = pConnection.Transaction
                    End If
                End If
                adpLocal.SelectCommand.CommandTimeout = AtlDbConnection.CommandTimeout
                ' Fill adds the result's columns even when no rows come back, so an empty table
                ' returned on request still has its schema.
                adpLocal.Fill(dtaLocal)
                If (dtaLocal.Rows.Count > 0) Then
                    Return dtaLocal
                Else
                    If (pGiveEmptyDataTable = True) Then
                        Return dtaLocal
                    Else
                        Return Nothing
                    End If
                End If
            Catch excErr As InvalidOperationException
                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", excErr)
            Catch excErr As SqlException
                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", excErr)
            Catch excErr As Exception
                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", excErr)
            End Try
        End Function

        ''' <summary>
        ''' Returns the filled DataTable. On zero rows it returns Nothing, unless
        ''' pGiveEmptyDataTable is True.
        ''' </summary>
        Public Shared Function BuildDataTable(ByVal pSql As String, Optional pConnection As AtlDbConnection = Nothing, Optional pGiveEmptyDataTable As Boolean = False) As DataTable
            Dim dtaLocal As New DataTable
            AtlDbConnection.PendingSql = pSql
            Dim adpLocal As SqlDataAdapter
            Try
                Dim SqlConnection As SqlConnection
                If pConnection Is Nothing Then
                    SqlConnection = AtlDbConnection.SharedSqlConnection
                Else
                    SqlConnection = pConnection.SqlConnection
                End If
                adpLocal = New SqlDataAdapter(pSql, SqlConnection)
                If pConnection IsNot Nothing Then
                    If pConnection.Transaction IsNot Nothing Then
                        adpLocal.SelectCommand.Transaction = pConnection.Transaction
                    End If
                End If
                adpLocal.SelectCommand.CommandTimeout = AtlDbConnection.CommandTimeout
                adpLocal.Fill(dtaLocal)
                If (dtaLocal.Rows.Count > 0) Then
                    Return dtaLocal
                Else
                    If (pGiveEmptyDataTable = True) Then
                        Return dtaLocal
                    Else
                        Return Nothing
                    End If
                End If
            Catch excErr As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As SqlException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            End Try
        End Function

        ''' <summary>
        ''' Wraps the filled table in a DataView with no sort or filter. Zero rows always give
        ''' Nothing because there is no empty-view option.
        ''' </summary>
        Public Shared Function BuildDataView(ByVal pSql As String, Optional pConnection As AtlDbConnection = Nothing) As DataView
            Dim dsLocal As New DataSet()
            Dim dtvLocal As DataView
            Dim adpLocal As SqlDataAdapter
            ' PendingSql is set before the try, as in the other builders, so a statement that
            ' fails to run stays recorded.
            AtlDbConnection.PendingSql = pSql
            Try
                Dim SqlConnection As SqlConnection
                If pConnection Is Nothing Then
                    SqlConnection = AtlDbConnection.SharedSqlConnection
                Else
                    SqlConnection = pConnection.SqlConnection
                End If
                adpLocal = New SqlDataAdapter(pSql, SqlConnection)
                If pConnection IsNot Nothing Then
                    If pConnection.Transaction IsNot Nothing Then
                        adpLocal.SelectCommand.Transaction = pConnection.Transaction
                    End If
                End If
                adpLocal.SelectCommand.CommandTimeout = AtlDbConnection.CommandTimeout
                adpLocal.Fill(dsLocal, "ff")
                If (dsLocal.Tables("ff").Rows.Count > 0) Then
                    dtvLocal = New DataView(dsLocal.Tables("ff"))
                    Return dtvLocal
                Else
                    Return Nothing
                End If
            Catch excErr As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As SqlException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            Catch excErr As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", excErr)
            End Try
        End Function

    End Class

End Namespace
