' Query helpers that fill ADO.NET objects from a SELECT statement: the first row, an
' ALDETOR_DataTable with its cursor, a plain DataTable, or a DataView. Each one writes the SQL to
' gPendingSql and uses the given ALDETOR_DBConnection's SqlConnection, or the global gConnection
' when none is passed. Each joins the given connection's transaction when it has one and applies
' gCommandTimeout. They share the same error handling: a SqlException that finds the connection
' closed reopens it and repeats the whole call, and every other failure is rethrown wrapped in a
' plain Exception.
Imports System.Data.SqlClient
Namespace Database
    Public Module DiverseDatabase
        ''' <summary>
        ''' Returns Nothing for an empty result, otherwise the first row; that row stays part of the
        ''' table inside the local DataSet. pMultipleRowsFound is only ever set to True, never back
        ''' to False. For example, 3 result rows give Rows(0) and True, while a later 1-row call
        ''' leaves a True flag unchanged.
        ''' </summary>
        Public Function BuildDataRow(ByVal pSql As String, Optional pConnection As ALDETOR_DBConnection = Nothing, Optional ByRef pMultipleRowsFound As Boolean = False) As DataRow
            Dim Ds As New DataSet
            Dim Da As SqlClient.SqlDataAdapter
            Dim connection As SqlClient.SqlConnection = Nothing
            gPendingSql = pSql
            Try

                ''Elke uitvoer kent zowel het SqlConnection als SqlTransaction argument
                If pConnection Is Nothing Then
                    ' With no pConnection, gConnection must already be assigned and hold a
                    ' SqlConnection. Only pConnection's transaction is attached below, so the
                    ' select on the global connection runs without a transaction.
                    connection = gConnection.SqlConnection
                Else
                    connection = pConnection.SqlConnection
                End If

                Da = New SqlClient.SqlDataAdapter(pSql, connection)

                If (Not pConnection Is Nothing) AndAlso (Not pConnection.Transaction Is Nothing) Then
                    Da.SelectCommand.Transaction = pConnection.Transaction
                End If

                Da.SelectCommand.CommandTimeout = gCommandTimeout
                ' Fill opens a closed connection itself and closes it again afterwards, but leaves
                ' an already open connection open.
                Da.Fill(Ds, "ff")
                If Ds.Tables("ff").Rows.Count > 0 Then

                    If Ds.Tables("ff").Rows.Count > 1 Then
                        pMultipleRowsFound = True
                    End If
                    Return Ds.Tables("ff").Rows(0)
                Else
                    Return Nothing
                End If

            Catch ex As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill: " & ex.Message, ex)
            Catch ex As SqlClient.SqlException
                ' After this reopen the connection is open, so the retried Fill leaves it open
                ' when it finishes.
                If connection.State = ConnectionState.Closed Then
                    connection.Open()
                    Return BuildDataRow(pSql, pConnection, pMultipleRowsFound)
                End If

                Throw New Exception("Error in ALDETOR_DataSet during fill: " & ex.Message, ex)
            Catch ex As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill: " & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' An empty result gives Nothing, unless pGiveEmptyDataTable is True; then the empty table
        ''' comes back with its columns. The returned cursor starts at 0 (BOF), so callers call
        ''' MoveFirst before Row.
        ''' </summary>
        Public Function BuildALDETOR_DataTable(ByVal pSql As String, Optional pConnection As ALDETOR_DBConnection = Nothing, Optional pGiveEmptyDataTable As Boolean = False) As ALDETOR_DataTable


            Dim dt As New ALDETOR_DataTable
            Dim Da As SqlClient.SqlDataAdapter
            gPendingSql = pSql
            Dim connection As SqlClient.SqlConnection = Nothing
            Try

                ''Elke uitvoer kent zowel het SqlConnection als SqlTransaction argument
                If pConnection Is Nothing Then
                    connection = gConnection.SqlConnection
                Else
                    connection = pConnection.SqlConnection
                End If

                Da = New SqlClient.SqlDataAdapter(pSql, connection)

                If (Not pConnection Is Nothing) AndAlso (Not pConnection.Transaction Is Nothing) Then
                    Da.SelectCommand.Transaction = pConnection.Transaction
                End If

                Da.SelectCommand.CommandTimeout = gCommandTimeout
                ' Filling the subclass directly means the ALDETOR_DataTable itself receives the
                ' columns and rows, and its cursor methods work on them.
                Da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Return dt
                Else
                    If pGiveEmptyDataTable Then
                        Return dt
                    Else
                        Return Nothing
                    End If
                End If

            Catch ex As InvalidOperationException
                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", ex)
            Catch ex As SqlException
                ' Same reconnect-and-retry rule as BuildDataRow, with the empty-table flag passed
                ' through to the repeated call.
                If connection.State = ConnectionState.Closed Then
                    connection.Open()
                    Return BuildALDETOR_DataTable(pSql, pConnection, pGiveEmptyDataTable)
                End If

                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", ex)
            Catch ex As Exception
                Throw New Exception("Error in BuildALDETOR_DataTable during fill.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Same loading rules as BuildALDETOR_DataTable, but returns a plain DataTable without a
        ''' cursor.
        ''' </summary>
        Public Function BuildDataTable(ByVal pSql As String, Optional pConnection As ALDETOR_DBConnection = Nothing, Optional pGiveEmptyDataTable As Boolean = False) As DataTable


            Dim dt As New DataTable
            Dim Da As SqlClient.SqlDataAdapter
            gPendingSql = pSql
            Dim connection As SqlClient.SqlConnection = Nothing
            Try

                ''Elke uitvoer kent zowel het SqlConnection als SqlTransaction argument
                If pConnection Is Nothing Then
                    connection = gConnection.SqlConnection
                Else
                    connection = pConnection.SqlConnection
                End If

                Da = New SqlClient.SqlDataAdapter(pSql, connection)

                If (Not pConnection Is Nothing) AndAlso (Not pConnection.Transaction Is Nothing) Then
                    Da.SelectCommand.Transaction = pConnection.Transaction
                End If

                Da.SelectCommand.CommandTimeout = gCommandTimeout
                Da.Fill(dt)
                If dt.Rows.Count > 0 Then
                    Return dt
                Else
                    If pGiveEmptyDataTable Then
                        Return dt
                    Else
                        Return Nothing
                    End If
                End If

            Catch ex As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            Catch ex As SqlException
                If connection.State = ConnectionState.Closed Then
                    connection.Open()
                    Return BuildDataTable(pSql, pConnection, pGiveEmptyDataTable)
                End If

                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            Catch ex As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            End Try
        End Function

        ''' <summary>
        ''' There is no empty-result flag here: zero rows always give Nothing. The view wraps table
        ''' "ff" of a local DataSet, so filtering and sorting on it act on that table.
        ''' </summary>
        Public Function BuildDataView(ByVal pSql As String, Optional pConnection As ALDETOR_DBConnection = Nothing) As DataView
            Dim Ds As New DataSet
            Dim Da As SqlClient.SqlDataAdapter
            gPendingSql = pSql
            Dim connection As SqlClient.SqlConnection = Nothing
            Try

                ''Elke uitvoer kent zowel het SqlConnection als SqlTransaction argument
                If pConnection Is Nothing Then
                    connection = gConnection.SqlConnection
                Else
                    connection = pConnection.SqlConnection
                End If

                Da = New SqlClient.SqlDataAdapter(pSql, connection)

                If (Not pConnection Is Nothing) AndAlso (Not pConnection.Transaction Is Nothing) Then
                    Da.SelectCommand.Transaction = pConnection.Transaction
                End If

                Da.SelectCommand.CommandTimeout = gCommandTimeout
                Da.Fill(Ds, "ff")
                If Ds.Tables("ff").Rows.Count > 0 Then
                    Return New DataView(Ds.Tables("ff"))
                Else
                    Return Nothing
                End If
            Catch ex As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            Catch ex As SqlException
                If connection.State = ConnectionState.Closed Then
                    connection.Open()
                    Return BuildDataView(pSql, pConnection)
                End If

                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            Catch ex As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            End Try
        End Function
    End Module
End Namespace
