Imports Prinevia
Imports System.Data
Imports System.Data.SqlClient

Namespace Database
''' <summary>
''' Wraps one DataSet and one SqlDataAdapter, and adds a recordset-style cursor over Tables(0). The
''' cursor iRowPointer is 1-based: 0 means before the first row (BOF), Rows.Count + 1 means past the
''' last row (EOF), and 1..Count map to Rows(0..Count-1). Navigation and Row are refused only in the
''' MultiTable and NoTables states, so ReadonlyMultiTable and MultiTableHierarchical still navigate
''' Tables(0).
''' </summary>
Public Class ALDETOR_DataSet
    Implements IDisposable

    ' Possible states of the class
    Enum AtlDsState
        ' Dataset does not contain any tables
        NoTables
        ' Dataset contains a single Datatable but it is empty
        SingleTableNoRecords
        ' Dataset contains a single datatable containing records
        ' and can be edited
        SingleTable
        ' Dataset contains multiple DataTables in a readonly way
        MultiTable
        ' Dataset contains multiple DataTables in a hierarchically way
        ' and can be edited
        MultiTableHierarchical

        ''' <summary>
        ''' The two read-only states are set by AddTable, AddDataSqlDataReader and CloseTable;
        ''' Update rejects both, and it also rejects MultiTable and NoTables.
        ''' </summary>
        ReadonlySingleTable
        ReadonlyMultiTable
    End Enum
    ' Event raised when the DataSet state changes
    Public Event StateChange(ByVal DsState As AtlDsState)

    Private m_ReadOnly As Boolean = False
    ' Internal dataset
    Private m_Ds As DataSet
    ' Connection of dataset instance
    Private m_Connection As ALDETOR_DBConnection
    ' Internal Sqldataadapter
    Private m_Sd As SqlDataAdapter
    ' Current dataset state machine state
    Private m_State As AtlDsState
    ' Is object already disposed yet
    Private m_Disposed As Boolean

    ''' <summary>
    ''' A dataset built without a connection can still take tables through AddTable or
    ''' AddDataSqlDataReader. The OpenTable overload that has no connection argument throws until
    ''' Connection is set or the other overload is used.
    ''' </summary>
    Public Sub New()
        Call Prepare()
    End Sub

    Public Sub New(ByVal pConnection As ALDETOR_DBConnection)
        m_Connection = pConnection
        Call Prepare()
    End Sub

    ''' <summary>
    ''' Prepare is public and can be called again later. It swaps in a new empty DataSet and writes
    ''' m_State directly, so no StateChange event is raised. iRowPointer, m_Sd and m_Connection keep
    ''' their previous values.
    ''' </summary>
    Public Sub Prepare()
        ' Setting initial values for this class
        m_Ds = New DataSet()
        m_State = AtlDsState.NoTables
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' The m_Disposed flag makes repeated Dispose calls harmless; a call after Prepare would
    ''' dispose again because Prepare clears the flag.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose clears all resources from this object.
        If m_Disposed = False Then
            ' clear current dataset
            m_Ds.Tables.Clear()
            ' Dispose dataset
            m_Ds.Dispose()
            ' Dispose Sqldataadapter
            If Not (m_Sd Is Nothing) Then
                m_Sd.Dispose()
            End If
            ' The state is written to the field, not the State property, so no StateChange event
            ' fires on dispose.
            m_State = AtlDsState.NoTables
            ' The connection reference is only dropped here and is not disposed, so the caller
            ' still owns the connection object.
            m_Connection = Nothing
            m_Disposed = True
        End If
    End Sub

    ' Variable which returns the actual recordnumber
    Dim iRowPointer As Integer
    ' Method which returns the actual dataset detailrecord
    Public Function Row() As DataRow

        ' The guard uses Or, not OrElse, so both comparisons always run; every state other than
        ' MultiTable and NoTables passes.
        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: Row is not accessible. There are multi or no tables existing in the dataset.")
        End If

        ' A pointer of 0 is the BOF position, for example after MovePrevious from row 1 or
        ' MoveLast on an empty table.
        If Me.iRowPointer = 0 Then
            Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
        End If

        ' With 3 rows, pointer values 1 to 3 are valid and 4 is the EOF position that MoveNext
        ' stops at, so 4 throws here.
        If iRowPointer = m_Ds.Tables(0).Rows.Count + 1 Then
            Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
        End If

        ' This converts the 1-based cursor to the 0-based Rows index; pointer 3 returns Rows(2).
        Return m_Ds.Tables(0).Rows(iRowPointer - 1)
    End Function

    Public Function NewRow() As DataRow

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: NewRow is not accessible. There are multi or no tables existing in the dataset.")
        End If

        ' The new row only carries the schema of Tables(0). The caller must add it to Rows(...)
        ' before Update can insert it.
        Return m_Ds.Tables(0).NewRow
    End Function

    Public Sub MoveNext()

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
        End If

        ' MoveNext stops at Count + 1. With 3 rows, pointer 3 becomes 4 (EOF), and later calls
        ' leave it at 4.
        If iRowPointer < m_Ds.Tables(0).Rows.Count + 1 Then
            iRowPointer += 1
        End If
    End Sub

    Public Sub MovePrevious()

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
        End If

        ' MovePrevious stops at 0, the BOF position, and never goes negative.
        If iRowPointer > 0 Then
            iRowPointer -= 1
        End If
    End Sub

    Public Sub MoveLast()

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
        End If

        ' On an empty table this sets the pointer to 0. EOF then returns True, BOF returns False,
        ' and Row throws.
        iRowPointer = m_Ds.Tables(0).Rows.Count
    End Sub

    Public Sub MoveFirst()

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
        End If

        ' The pointer is set to 1 even when there are no rows. In that case 1 equals Count + 1, so
        ' EOF is True and Row throws.
        iRowPointer = 1
    End Sub

    ''' <summary>
    ''' EOF returns True for an empty table or when the pointer sits at Count + 1. Otherwise it
    ''' falls through to the Boolean default, False. The usual loop is MoveFirst, then While Not EOF
    ''' ... MoveNext.
    ''' </summary>
    Public Function EOF() As Boolean
        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: No EOF information available. There are multi or no tables existing in the dataset.")
        End If

        If m_Ds.Tables(0).Rows.Count = 0 Then
            Return True
        End If

        If iRowPointer = m_Ds.Tables(0).Rows.Count + 1 Then
            Return True
        End If
    End Function

    Public Function BOF() As Boolean
        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: No EOF information available. There are multi or no tables existing in the dataset.")
        End If

        ' An empty table reports BOF as False even though EOF is True for it.
        If m_Ds.Tables(0).Rows.Count = 0 Then
            Return False
        End If

        ' Only pointer 0 counts as BOF; any other position falls through to the default False.
        If iRowPointer = 0 Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' DataRowCollection.Count includes rows marked Deleted until changes are accepted, so the
    ''' cursor and Row can still reach them.
    ''' </summary>
    Public Function Count() As Integer

        If Me.State = AtlDsState.MultiTable Or Me.State = AtlDsState.NoTables Then
            Throw New Exception("Error: No Count information available. There are multi or no tables existing in the dataset.")
        End If

        Return m_Ds.Tables(0).Rows.Count
    End Function

    Public Property RowPointer() As Integer
        Get
            Return iRowPointer
        End Get
        Set(ByVal value As Integer)
            ' The setter accepts 0 to Count and silently ignores any other value, so it can never
            ' place the pointer on the EOF position Count + 1. It calls Count(), so it throws in
            ' the MultiTable and NoTables states.
            If value <= Count() AndAlso value >= 0 Then
                iRowPointer = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This overload forwards to the explicit-connection overload with the stored connection and
    ''' the same defaults; the default table name "A" matches the default in AddTable.
    ''' </summary>
    Public Function OpenTable(ByVal pSql As String, Optional ByVal pTableName As String = "A", Optional ByVal pClearAll As Boolean = False, Optional ByVal Hierarchical As Boolean = False, Optional ByVal conflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues) As Boolean
        ' Check if there is a valid connection
        If m_Connection Is Nothing Then
            Throw New Exception("Error in ALDETOR_Dataset. Not instantiated with a valid connection.")
        End If

        Return OpenTable(pSql, m_Connection, pTableName, pClearAll, Hierarchical, conflictOption)
    End Function

    ''' <summary>
    ''' m_OpenTable replaces m_Connection with pCon, so later Execute, GetNewIdent and reconnect
    ''' retries use this connection.
    ''' </summary>
    Public Function OpenTable(ByVal pSql As String, pCon As ALDETOR_DBConnection,
                              ByVal pTableName As String, Optional ByVal pClearAll As Boolean = False,
                              Optional ByVal Hierarchical As Boolean = False, Optional ByVal conflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues) As Boolean
        m_readonly = False
        Return m_OpenTable(pSql, pCon, pTableName, pClearAll, Hierarchical, conflictOption)
    End Function

    ''' <summary>
    ''' Update pushes only the changes in Tables(0), through m_Sd. m_Sd is the adapter created by
    ''' the most recent m_OpenTable call that reached its fill branch, so its commands come from
    ''' that call's query. The return value is True on success; every failure path throws.
    ''' </summary>
    Public Function Update(Optional ByVal pNoRefill As Boolean = False, Optional ByVal pPreventDoubleRows As Boolean = False) As Boolean
        ' If it is a single table or hierarchical dataset then save the changes
        If m_State = AtlDsState.SingleTable Or m_State = AtlDsState.SingleTableNoRecords Or m_State = AtlDsState.MultiTableHierarchical Then

            Try

                If pPreventDoubleRows = False Then
                    ' SqlDataAdapter.Update runs the insert, update and delete commands for each
                    ' changed row and then accepts the changes, so afterwards the rows are
                    ' Unchanged.
                    m_Sd.Update(Ds, Ds.Tables(0).TableName)

                    If pNoRefill = False Then
                        ' The refill goes into the existing table. Because the adapter loads with
                        ' AddWithKey, rows whose primary key already exists are refreshed in place
                        ' instead of being appended.
                        m_Sd.Fill(Ds.Tables(0))
                    End If
                    Update = True
                Else
                    ' check if we have inserted items, because we cant prevent doubles on updates
                    Dim lNewRows As New List(Of DataRow)
                    ' Added rows are collected before Update because Update accepts the changes,
                    ' after which their RowState is no longer Added.
                    For Each R As DataRow In Ds.Tables(0).Rows
                        If R.RowState = DataRowState.Added Then
                            lNewRows.Add(R)
                        End If
                    Next

                    m_Sd.Update(Ds, Ds.Tables(0).TableName)

                    ' The row count after Update is the baseline used to detect rows that the
                    ' refill appended.
                    Dim l As Integer = Ds.Tables(0).Rows.Count

                    If pNoRefill = False Then
                        ' buggy in preventing doubles! do not use for now
                        m_Sd.Fill(Ds.Tables(0))
                        ' prevent the same row twice!
                        If Ds.Tables(0).Rows.Count <> l Then
                            ' loop trough the marked rows, and check if your refill added a row
                            For Each R As DataRow In lNewRows
                                ' If the refill changed the row count, every row that was Added
                                ' locally is removed, keeping the copies that came back from the
                                ' database. Example: 3 existing and 2 added rows give 5; the
                                ' refill appends 2 more for 7; removing the 2 local rows leaves 5.
                                Ds.Tables(0).Rows.Remove(R)
                            Next
                        End If
                    End If

                    Update = True
                End If
            Catch ex As DBConcurrencyException
                ' ADO.NET raises DBConcurrencyException when an update or delete affects no rows.
                ' With the default CompareAllSearchableValues, the WHERE clause compares the
                ' original values, so a row changed by someone else matches nothing. The original
                ' exception is not attached as the inner exception.
                Throw New Exception("De gegevens welke u aan het wijzigen bent zijn ondertussen gewijzigd door iemand anders." + vbCrLf +
                                    "Uw wijzigingen worden niet bewaard.")
            Catch ex As SqlException
                ' Sometimes connectionstring has a timeout
                If m_Connection.SqlConnection.State = ConnectionState.Closed Then
                    ' no longer connection open
                    m_Connection.SqlConnection.Open()

                    ' After reopening a closed connection, Update runs again with the same
                    ' arguments, and its result becomes this call's result. Exit Try skips the
                    ' diagnostics below. If the connection was still open, the error is treated as
                    ' a real failure instead.
                    Update = Update(pNoRefill, pPreventDoubleRows)
                    Exit Try
                End If

                Dim oColumn As DataColumn
                Dim drError As DataRow
                Dim sErr As String = ""
                ' Column errors from every row of Tables(0) are gathered with AddStr, then the
                ' update command text and each parameter's name and value are passed to gFaultText
                ' before rethrowing with the SqlException as the inner exception.
                For Each drError In m_Ds.Tables(0).Rows
                    For Each oColumn In drError.GetColumnsInError
                        AddStr(sErr, oColumn.ColumnName + ": " + drError.GetColumnError(oColumn))
                        AddStr(sErr, "")
                    Next
                Next
                AddStr(gFaultText, sErr)
                If Not (m_Sd Is Nothing) Then
                    If Not (m_Sd.UpdateCommand Is Nothing) Then
                        AddStr(gFaultText, m_Sd.UpdateCommand.CommandText)
                        AddStr(gFaultText, "")
                        Dim oParameter As SqlParameter
                        For Each oParameter In m_Sd.UpdateCommand.Parameters
                            AddStr(gFaultText, String.Format("{0} : {1}", oParameter.ParameterName, oParameter.Value))
                        Next
                    End If
                End If
                AddStr(gFaultText, "")
                Throw New Exception("SqlException", ex)
            Catch ex As DataException
                Dim oColumn As DataColumn
                Dim drError As DataRow
                Dim sErr As String = ""
                For Each drError In m_Ds.Tables(0).Rows
                    For Each oColumn In drError.GetColumnsInError
                        AddStr(sErr, oColumn.ColumnName + ": " + drError.GetColumnError(oColumn))
                        AddStr(sErr, "")
                    Next
                Next
                AddStr(gFaultText, sErr)
                If Not (m_Sd.UpdateCommand Is Nothing) Then
                    AddStr(gFaultText, m_Sd.UpdateCommand.CommandText)
                    AddStr(gFaultText, "")
                    Dim oParameter As SqlParameter
                    For Each oParameter In m_Sd.UpdateCommand.Parameters
                        AddStr(gFaultText, String.Format("{0}: {1}", oParameter.ParameterName, oParameter.Value))
                    Next
                End If
                AddStr(gFaultText, "")
                Throw New Exception(ex.Message, ex)
            Catch ex As SqlTypes.SqlTypeException
                Dim oColumn As DataColumn
                Dim drError As DataRow
                Dim sErr As String = ""
                For Each drError In m_Ds.Tables(0).Rows
                    For Each oColumn In drError.GetColumnsInError
                        AddStr(sErr, oColumn.ColumnName + ": " + drError.GetColumnError(oColumn))
                        AddStr(sErr, "")
                    Next
                Next
                AddStr(gFaultText, sErr)
                AddStr(gFaultText, m_Sd.UpdateCommand.CommandText)
                AddStr(gFaultText, "")
                Dim oParameter As SqlParameter
                For Each oParameter In m_Sd.UpdateCommand.Parameters
                    AddStr(gFaultText, oParameter.ParameterName + ": " + oParameter.Value.ToString)
                Next
                AddStr(gFaultText, "")
                Throw New Exception(ex.Message, ex)
            Catch ex As Exception
                Dim oColumn As DataColumn
                Dim drError As DataRow
                Dim sErr As String = ""
                For Each drError In m_Ds.Tables(0).Rows
                    For Each oColumn In drError.GetColumnsInError
                        AddStr(sErr, oColumn.ColumnName & ": " & drError.GetColumnError(oColumn))
                        AddStr(sErr, "")
                    Next
                Next
                If Not (m_Sd.UpdateCommand Is Nothing) Then
                    AddStr(gFaultText, sErr)
                    AddStr(gFaultText, m_Sd.UpdateCommand.CommandText.ToString)
                    AddStr(gFaultText, "")
                    Dim oParameter As SqlParameter
                    For Each oParameter In m_Sd.UpdateCommand.Parameters
                        If oParameter Is Nothing Then
                            AddStr(gFaultText, "Empty parameter")
                        Else
                            If oParameter.Value Is Nothing Then
                                AddStr(gFaultText,
                                oParameter.ParameterName + ": Nothing")
                            Else
                                AddStr(gFaultText,
                                oParameter.ParameterName + ": " + oParameter.Value.ToString)
                            End If
                        End If
                    Next
                End If
                AddStr(gFaultText, "")
                Throw New Exception(ex.Message, ex)
            End Try
        Else
            ' This is also reached for NoTables, ReadonlySingleTable and ReadonlyMultiTable, even
            ' though the message mentions multiple tables.
            Throw New Exception("No updates possible with multiple DataTables in ALDETOR_Dataset")
        End If
    End Function

    ''' <summary>
    ''' CloseTable removes one table by name. DataTableCollection.CanRemove is False when the table
    ''' takes part in a relation or constraint, and in that case this throws.
    ''' </summary>
    Public Sub CloseTable(ByVal pTablename As String)
        ' Closes current table if existing
        If Ds.Tables.Contains(pTablename) Then
            If Ds.Tables.CanRemove(Ds.Tables(pTablename)) Then
                Ds.Tables.Remove(pTablename)

                If Ds.Tables.Count = 0 Then
                    ' The State property is used so that StateChange fires and, for a single
                    ' table, the cursor resets to 1.
                    State = AtlDsState.NoTables
                ElseIf Ds.Tables.Count = 1 Then
                    ' One remaining table always becomes ReadonlySingleTable, even if it was
                    ' loaded editable, so Update refuses it afterwards. With two or more tables
                    ' left, the state stays as it was.
                    State = AtlDsState.ReadonlySingleTable
                End If
            Else
                Throw New Exception("Table " + pTablename + " can't be removed")
            End If
        Else
            Throw New Exception("Table " + pTablename + " does not exist")
        End If
    End Sub

    Public Sub CloseDataset()
        ' Closes all tables in the dataset
        Ds.Relations.Clear()
        Ds.Tables.Clear()
        ' The adapter m_Sd and the connection are kept, so a later OpenTable can reuse the
        ' connection.
        State = AtlDsState.NoTables
    End Sub

    Public Property Connection() As ALDETOR_DBConnection
        Get
            Return m_Connection
        End Get
        Set(ByVal value As ALDETOR_DBConnection)
            ' Changing the connection does not touch the adapter built earlier; its commands keep
            ' the connection they were created with until the next OpenTable.
            m_Connection = value
        End Set
    End Property

    Public Property Ds() As DataSet
        Get
            Return m_Ds
        End Get
        Set(ByVal value As DataSet)
            ' Replacing the DataSet does not update State or the cursor, so the cursor checks
            ' still follow the state of the previous dataset.
            m_Ds = value
        End Set
    End Property

    Public Property Sd() As SqlDataAdapter
        Get
            ' The getter returns the value by assigning to the property name, which is the same as
            ' a Return.
            Sd = m_Sd
        End Get
        Set(ByVal value As SqlDataAdapter)
            m_Sd = value
        End Set
    End Property

    ' Returns the total number of datatables
    Public ReadOnly Property TableCount() As Integer
        Get
            Return m_Ds.Tables.Count
        End Get
    End Property

    ''' <summary>
    ''' Index-based default member: it returns Nothing when the dataset has no tables. When tables
    ''' exist, an out-of-range index still throws from DataTableCollection.
    ''' </summary>
    Default Public ReadOnly Property Tables(ByVal Index As Integer) As DataTable
        Get
            If m_Ds.Tables.Count > 0 Then
                Return m_Ds.Tables(Index)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Default Public ReadOnly Property Tables(ByVal Name As String) As DataTable
        Get
            ' DataTableCollection returns Nothing for a name that is not present, so a missing
            ' table gives Nothing rather than an exception.
            Return m_Ds.Tables(Name)
        End Get
    End Property
    ''' <summary>
    ''' AddTable renames the caller's table, so calling it twice with the default name "A" makes
    ''' Tables.Add throw DuplicateNameException. A table that already belongs to another DataSet is
    ''' also rejected by Tables.Add. The method returns True or throws.
    ''' </summary>
    Public Function AddTable(ByVal pTable As DataTable, Optional ByVal pTableName As String = "A") As Boolean
        pTable.TableName = pTableName
        m_Ds.Tables.Add(pTable)

        If m_Ds.Tables.Count = 1 Then
            ' One table gives ReadonlySingleTable and more than one gives ReadonlyMultiTable, so
            ' tables added this way can be navigated but never saved with Update.
            State = AtlDsState.ReadonlySingleTable
        ElseIf m_Ds.Tables.Count > 1 Then
            State = AtlDsState.ReadonlyMultiTable
        Else
            State = AtlDsState.NoTables
        End If
        Return True
    End Function

    Public Sub AddDataSqlDataReader(ByVal pDr As SqlDataReader, ByVal pTableName As String)
        Dim dTable As New DataTable
        Dim x As Integer
        ' The columns are created with no DataType, which defaults to String, so every value read
        ' from the reader is stored as its string conversion.
        For x = 0 To pDr.FieldCount - 1
            Dim dCol As New DataColumn
            dCol.ColumnName = pDr.GetName(x)
            dTable.Columns.Add(dCol)
        Next

        ' The reader is consumed to its end but not closed here; the caller still owns it.
        While pDr.Read
            Dim oRow As DataRow = dTable.NewRow
            For x = 0 To pDr.FieldCount - 1
                oRow(x) = pDr(x)
            Next
            dTable.Rows.Add(oRow)
        End While

        If Ds.Tables.Contains(pTableName) Then
            Ds.Tables(pTableName).Clear()
        End If

        dTable.TableName = pTableName
        ' All existing tables are removed, not only the one with the same name, so this always
        ' leaves exactly one table.
        Ds.Tables.Clear()
        Ds.Tables.Add(dTable)
        State = AtlDsState.ReadonlySingleTable
        ' The State setter resets the cursor only when the state actually changes. This line
        ' covers the case where the state was already ReadonlySingleTable.
        iRowPointer = 1
    End Sub

    Public Property State() As AtlDsState
        Get
            Return m_State
        End Get
        Set(ByVal value As AtlDsState)
            ' StateChange is raised only on a real change, so setting the current state again
            ' neither fires the event nor resets the cursor.
            If m_State <> value Then
                m_State = value
                ' set rowpointer when opening a table!
                If m_State = AtlDsState.SingleTable Or
                    m_State = AtlDsState.SingleTableNoRecords Or
                    m_State = AtlDsState.ReadonlySingleTable Then
                    ' Entering a single-table state puts the cursor on the first row. Entering a
                    ' multi-table state leaves the cursor where it was.
                    iRowPointer = 1
                End If

                RaiseEvent StateChange(m_State)
            End If
        End Set
    End Property

    ''' <summary>
    ''' AddToInsertCommand needs m_Sd with an InsertCommand, which m_OpenTable creates only when it
    ''' loads the first table of an empty dataset. The added SQL becomes part of the insert batch,
    ''' so it runs for every row that Update inserts.
    ''' </summary>
    Public Sub AddToInsertCommand(ByVal Sql As String)
        ' Used when a record gets added/updated using data adapter
        ' but you still want a custom sql statement to be executed
        ' after the dataadapter has made its updates.
        Dim pSql As String = ""
        pSql = m_Sd.InsertCommand.CommandText
        AddStr(pSql, Sql)
        m_Sd.InsertCommand.CommandText = pSql
    End Sub

    ''' <summary>
    ''' GetNewIdent inserts one row in its own Begin Transaction/Commit batch and returns the new
    ''' identity value through an output parameter. It uses m_Connection, so the dataset must have a
    ''' connection.
    ''' </summary>
    Public Function GetNewIdent(ByVal pTableName As String, ByVal pIdentityField As String, ByVal pField As String, ByVal pValue As String) As Integer
        ' Perform an insert to create a new identity column and get identity value
        Dim oCmd As New SqlCommand
        Try

            Dim pSql As String = ""
            ' The identity column is not contained in the insert command, that's why the
            ' use of SCOPE_IDENTITY() is required
            AddStr(pSql, "Begin Transaction")
            ' Table name, field list and values are written into the SQL text as given, so pValue
            ' must already be valid SQL literal syntax.
            AddStr(pSql, "INSERT INTO " + pTableName + " (" + pField + ") VALUES (" + pValue + ")")
            ' for SQL2005 use SCOPE_IDENTITY()
            AddStr(pSql, "SET @Identity = SCOPE_IDENTITY()")
            AddStr(pSql, "Commit")
            oCmd.CommandText = pSql
            If Not (m_Connection.Transaction Is Nothing) Then
                oCmd.Transaction = m_Connection.Transaction
            End If
            oCmd.CommandType = CommandType.Text
            oCmd.Connection = m_Connection.SqlConnection

            ' The size argument is ignored for Int, and pIdentityField is only the parameter's
            ' SourceColumn. The value comes from the SET @Identity statement.
            Dim oParameter As SqlParameter = oCmd.Parameters.Add("@Identity", SqlDbType.Int, 0, pIdentityField)
            oParameter.Direction = ParameterDirection.Output

            oCmd.ExecuteNonQuery()
            ' CInt converts the output value read after ExecuteNonQuery.
            Return CInt(oParameter.Value())
        Catch ex As SqlException
            ' Sometimes connectionstring has a timeout
            If m_Connection.SqlConnection.State = ConnectionState.Closed Then
                ' no longer connection open
                m_Connection.SqlConnection.Open()

                ' After reconnecting, the insert runs again and its identity becomes the result;
                ' Exit Try skips the wrapped exception below.
                GetNewIdent = GetNewIdent(pTableName, pIdentityField, pField, pValue)
                Exit Try
            End If

            Throw New Exception("Er is een fout opgetreden bij het ophalen van een Identity column. " +
                                "Tabel: " + pTableName + ", Veld: " + pIdentityField + ", Error: " + ex.Message, ex)
        Catch ex As Exception
            Throw New Exception("Er is een fout opgetreden bij het ophalen van een Identity column. " +
                                "Tabel: " + pTableName + ", Veld: " + pIdentityField + ", Error: " + ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Execute runs one non-query statement on the stored connection, inside its transaction if one
    ''' exists. The SQL is recorded in gPendingSql first, so it is there even when the call fails.
    ''' </summary>
    Public Function Execute(ByVal pSql As String) As Boolean
        gPendingSql = pSql
        Try
            If Not (m_Connection Is Nothing) AndAlso (m_Connection.SqlConnection.State = ConnectionState.Open) Then
                Dim oCom As New SqlCommand(pSql, m_Connection.SqlConnection)
                If Not (m_Connection.Transaction Is Nothing) Then
                    oCom.Transaction = m_Connection.Transaction
                End If
                ' ExecuteNonQuery returns -1 for statements that are not inserts, updates or
                ' deletes, so those also give True. Only exactly 0 affected rows gives False.
                Execute = (0 <> oCom.ExecuteNonQuery)
            Else
                ' This exception is raised inside the Try, so the general Catch below wraps it as
                ' "Error in ALDETOR_DataSet during fill."
                Throw New Exception("Connection not instantiated or not valid to execute query.")
            End If
        Catch ex As System.InvalidOperationException
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As SqlException
            ' Sometimes connectionstring has a timeout
            If m_Connection.SqlConnection.State = ConnectionState.Closed Then
                ' no longer connection open
                m_Connection.SqlConnection.Open()

                ' After reopening a closed connection, the statement runs once more through a
                ' recursive call, and that call's result is returned.
                Execute = Execute(pSql)
                Exit Try
            End If

            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As Exception
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        End Try
    End Function

    Public Function LoadFromFile(ByVal pFileNameInclPath As String) As Boolean
        ' ReadXml in Auto mode reads into the current DataSet, using an inline schema when
        ' present. State and the cursor are not updated.
        m_Ds.ReadXml(pFileNameInclPath, XmlReadMode.Auto)
    End Function

    Public Function SaveToFile(ByVal pFileNameInclPath As String) As Boolean
        ' WriteSchema stores the schema inline with the data, which lets LoadFromFile rebuild the
        ' column types.
        m_Ds.WriteXml(pFileNameInclPath, XmlWriteMode.WriteSchema)
    End Function
    ''' <summary>
    ''' m_OpenTable loads pSql into the table pTableName. It clears the dataset when asked or when
    ''' the name is already present, builds a new adapter, and creates update/insert/delete commands
    ''' only for the first table in an empty dataset. It then fills and sets State from the table
    ''' count and row count. It returns True only when the loaded table has rows.
    ''' </summary>
    Private Function m_OpenTable(ByVal pSql As String, pCon As ALDETOR_DBConnection, ByVal pTableName As String, Optional ByVal pClearAll As Boolean = False, Optional ByVal Hierarchical As Boolean = False, Optional ByVal conflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues) As Boolean
        gPendingSql = pSql
        ' Check if clear needed, clean up dataset before loading a new table
        If pClearAll Or (Ds.Tables.Count >= 1 And Ds.Tables.Contains(pTableName)) Then
            ' Clean up the dataset
            Ds.Tables.Clear()

            State = AtlDsState.NoTables
        End If

        If Hierarchical = True Then
            ' A hierarchical open into a dataset that already has two or more tables shows a
            ' message box and returns the default False without loading anything.
            If Ds.Tables.Count >= 2 Then
                MsgBox("Hierarchical datasets cannot contain more then 2 tables", MsgBoxStyle.Exclamation)
                Exit Function
            End If

            ' The hierarchical state is set before loading so that the branch checks below treat
            ' the dataset as hierarchical.
            State = AtlDsState.MultiTableHierarchical
        End If

        If Not (pCon Is m_Connection) Then
            ' set connection, if not set already
            m_Connection = pCon
        End If

        If Ds.Tables.Contains(pTableName) Then
            Ds.Tables.Remove(pTableName)
            If Ds.Tables.Count = 0 Then
                ' dataset is opened for 1st time
                State = AtlDsState.NoTables
            Else
                State = AtlDsState.MultiTable
            End If
        End If

        ' The normal load path runs when the table is absent, except when the dataset is
        ' hierarchical and already has more than one table.
        If Not Ds.Tables.Contains(pTableName) And Not (State = AtlDsState.MultiTableHierarchical And Ds.Tables.Count > 1) Then
            ' Dataset does not contain the requested table

            ' set all commands
            Dim oCommand As New SqlCommand
            oCommand.CommandText = pSql
            oCommand.Connection = pCon.SqlConnection
            If Not (pCon.Transaction Is Nothing) Then
                oCommand.Transaction = pCon.Transaction
            End If
            ' Each load creates a new adapter and replaces m_Sd, so Update and AddToInsertCommand
            ' afterwards act on this query's adapter.
            m_Sd = New SqlDataAdapter(oCommand)
            ' SqlCommandBuilder derives the insert, update and delete commands from the select
            ' query, and ConflictOption decides which original values the update and delete WHERE
            ' clauses compare.
            Dim oSb As New SqlCommandBuilder(m_Sd)
            ' Check how the concurrency is needed
            oSb.ConflictOption = conflictOption
            ' Read Schema information about the field sizes
            m_Sd.MissingSchemaAction = MissingSchemaAction.AddWithKey

            ' Write commands are built only when the dataset is empty, that is, for the first
            ' table loaded. Tables loaded later get only the select command and the transaction.
            If Ds.Tables.Count = 0 Then
                If Not (m_Sd Is Nothing) AndAlso Not (Sd Is Nothing) Then
                    Try
                        If Not (pCon.Transaction Is Nothing) Then
                            m_Sd.SelectCommand.Transaction = pCon.Transaction
                        End If
                        ' Any exception here is swallowed, so the fill still runs when the builder
                        ' cannot derive the commands.
                        m_Sd.UpdateCommand = oSb.GetUpdateCommand
                        m_Sd.InsertCommand = oSb.GetInsertCommand
                        m_Sd.DeleteCommand = oSb.GetDeleteCommand

                        ' gCommandTimeout is applied to each generated command here and to the
                        ' select command further down.
                        m_Sd.InsertCommand.CommandTimeout = gCommandTimeout
                        m_Sd.DeleteCommand.CommandTimeout = gCommandTimeout
                        m_Sd.UpdateCommand.CommandTimeout = gCommandTimeout
                    Catch ex As Exception
                    End Try

                    ' Transaction support
                    If Not (m_Connection.Transaction Is Nothing) Then
                        ' All four adapter commands are put on the connection's current
                        ' transaction, so the fill and a later Update run inside it.
                        m_Sd.SelectCommand.Transaction = m_Connection.Transaction
                        Try
                            If Not (m_Sd.UpdateCommand Is Nothing) Then
                                m_Sd.UpdateCommand.Transaction = m_Connection.Transaction
                            End If
                            If Not (m_Sd.InsertCommand Is Nothing) Then
                                m_Sd.InsertCommand.Transaction = m_Connection.Transaction
                            End If
                            If Not (m_Sd.DeleteCommand Is Nothing) Then
                                m_Sd.DeleteCommand.Transaction = m_Connection.Transaction
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Else
                ' Transaction support
                If Not (m_Connection.Transaction Is Nothing) Then
                    m_Sd.SelectCommand.Transaction = m_Connection.Transaction
                End If
            End If

            ' Commandtimeout support
            m_Sd.SelectCommand.CommandTimeout = gCommandTimeout

            ' Load requested table into the dataset
            Try
                ' With AddWithKey, Fill creates the table with its primary key and column sizes.
                ' That key is what lets the refill in Update merge rows instead of appending them.
                m_Sd.Fill(Ds, pTableName)
                ' State is chosen from the counts. One table with rows gives SingleTable, one
                ' empty table gives SingleTableNoRecords, and more than one table gives
                ' MultiTableHierarchical or MultiTable depending on Hierarchical. An empty result
                ' loads the table but returns False.
                If Ds.Tables(pTableName).Rows.Count > 0 Then
                    m_OpenTable = True
                    If Ds.Tables.Count = 1 Then
                        State = AtlDsState.SingleTable
                    Else
                        If Hierarchical = True Then
                            State = AtlDsState.MultiTableHierarchical
                        Else
                            State = AtlDsState.MultiTable
                        End If
                    End If
                Else
                    If Ds.Tables.Count = 1 Then
                        State = AtlDsState.SingleTableNoRecords
                    ElseIf Hierarchical = True Then
                        State = AtlDsState.MultiTableHierarchical
                    Else
                        State = AtlDsState.MultiTable
                    End If
                End If
            Catch ex As System.InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill." + vbCrLf + vbCrLf + ex.Message, ex)
            Catch ex As SqlException
                ' Sometimes connectionstring has a timeout
                If m_Connection.SqlConnection.State = ConnectionState.Closed Then
                    ' no longer connection open
                    m_Connection.SqlConnection.Open()

                    ' After reopening a closed connection, the whole open runs again with the same
                    ' arguments, and that call's result is returned.
                    m_OpenTable = m_OpenTable(pSql, pCon, pTableName, pClearAll, Hierarchical, conflictOption)
                    Exit Try
                End If

                ' The SQL Server error number is included in the message together with the text.
                Throw New Exception("Error in ALDETOR_DataSet during fill." + vbCrLf + vbCrLf & ex.Number & ", " & ex.Message, ex)
            Catch ex As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill." + vbCrLf + vbCrLf + ex.Message, ex)
            End Try
        Else
            ' 1 of the tables in the dataset is only allowed (hierarachical open)
            If State = AtlDsState.MultiTableHierarchical And Ds.Tables.Count = 1 Then

                ' This table comes from DiverseDatabase.BuildDataTable instead of an adapter, so
                ' m_Sd is not replaced and this table gets no write commands.
                Dim oDt As DataTable = DiverseDatabase.BuildDataTable(pSql, m_Connection, False)
                Ds.Tables.Add(oDt)
            End If
        End If
    End Function
End Class
End Namespace
