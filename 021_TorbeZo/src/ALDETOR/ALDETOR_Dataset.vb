Imports System.Data
Imports System.Data.SqlClient

Namespace ALDETOR
    ''' <summary>
    ''' Wraps a DataSet so callers can work with the first table through an ADO-style 1-based row
    ''' cursor. It tracks a state value that decides which calls are allowed, fills tables through a
    ''' SqlDataAdapter with generated commands, and can push changes of the first table back to the
    ''' database.
    ''' </summary>
    Public Class ALDETOR_DataSet
        Implements IDisposable


        ''' <summary>
        ''' The cursor members (Row, NewRow, Move*, EOF, BOF, Count) reject only MultiTable and
        ''' NoTables, so every other state, including MultiTableHierarchical and ReadonlyMultiTable,
        ''' lets them work on Tables(0).
        ''' </summary>
        Public Enum AtlDsState
            NoTables = 0
            SingleTableNoRecords
            SingleTable
            MultiTable
            MultiTableHierarchical
            ReadonlySingleTable
            ReadonlyMultiTable
        End Enum

        ''' <summary>
        ''' Raised only from the State setter, and only when the value really changes. Prepare and
        ''' Dispose write m_State directly and raise nothing.
        ''' </summary>
        Public Event StateChange(DsState As AtlDsState)


        Private m_ReadOnly As Boolean = False
        ''' <summary>
        ''' Replaced by Prepare and by the Ds setter. All cursor logic reads Tables(0) of whatever
        ''' instance is held here.
        ''' </summary>
        Private WithEvents m_Ds As DataSet
        ''' <summary>
        ''' Shared with the caller. Dispose leaves it alone, and m_OpenTable replaces it with the
        ''' connection passed to the last open.
        ''' </summary>
        Private m_Connection As ALDETOR_DBConnection
        ''' <summary>
        ''' Recreated on each fill in m_OpenTable, so Update and AddToInsertCommand always act on
        ''' the adapter of the most recent fill, or on one set through Sd.
        ''' </summary>
        Private WithEvents m_Sd As SqlDataAdapter
        Private m_State As AtlDsState
        Private m_Disposed As Boolean 'To detect redundant calls
        ''' <summary>
        ''' 1-based cursor into Tables(0). 0 means before the first row (BOF), 1..Count are real
        ''' rows, and Count+1 means past the last row (EOF). With 3 rows, pointer 3 maps to Rows(2)
        ''' and pointer 4 is EOF.
        ''' </summary>
        Private iRowPointer As Integer

        ''' <summary>
        ''' No connection is held, so the short OpenTable overload throws until Connection is set.
        ''' </summary>
        Public Sub New()
            Prepare()
        End Sub

        Public Sub New(pConnection As ALDETOR_DBConnection)

            m_Connection = pConnection
            Prepare()

        End Sub


        ''' <summary>
        ''' Swaps in a fresh empty DataSet and resets state through the field, so no StateChange is
        ''' raised. iRowPointer and m_Sd keep their old values.
        ''' </summary>
        Public Sub Prepare()

            m_Ds = New DataSet
            m_State = AtlDsState.NoTables
            m_Disposed = False

        End Sub


#Region " IDisposable Support "
        ''' <summary>
        ''' The m_Disposed flag makes repeated calls harmless. Tables are cleared before the DataSet
        ''' is disposed, and the state is reset without raising StateChange.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose

            If m_Disposed = False Then

                m_Ds.Tables.Clear()
                m_Ds.Dispose()
                If Not m_Sd Is Nothing Then
                    m_Sd.Dispose()
                End If
                ' Do not dispose the connection
                m_State = AtlDsState.NoTables

                m_Disposed = True

            End If

        End Sub
#End Region


        ''' <summary>
        ''' Returns the row under the cursor by turning the 1-based pointer into a 0-based index.
        ''' Only the two off-table positions, 0 and Count+1, are rejected, because the move methods
        ''' never go past them.
        ''' </summary>
        Public Function Row() As DataRow

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: Row is not accessible. There are multi or no tables existing in the dataset.")
            End If

            If iRowPointer = 0 Then
                Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
            Else
                If iRowPointer = m_Ds.Tables(0).Rows.Count + 1 Then
                    Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
                End If
            End If

            Return m_Ds.Tables(0).Rows(iRowPointer - 1)

        End Function

        ''' <summary>
        ''' The new row gets the schema of Tables(0) but is not added to the table. The caller must
        ''' add it to Rows before Update will see it.
        ''' </summary>
        Public Function NewRow() As DataRow

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: NewRow is not accessible. There are multi or no tables existing in the dataset.")
            End If

            Return m_Ds.Tables(0).NewRow

        End Function

        ''' <summary>
        ''' Caps at Count+1, so once EOF is reached further calls leave it there. With 2 rows the
        ''' pointer goes 1, 2, 3 and then stays at 3.
        ''' </summary>
        Public Sub MoveNext()

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
            End If

            If iRowPointer < m_Ds.Tables(0).Rows.Count + 1 Then
                iRowPointer += 1
            End If

        End Sub

        ''' <summary>
        ''' Floors at 0, the BOF position.
        ''' </summary>
        Public Sub MovePrevious()

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
            End If

            If iRowPointer > 0 Then
                iRowPointer -= 1
            End If

        End Sub

        ''' <summary>
        ''' On an empty table this sets 0, which BOF still reports as False because of its
        ''' empty-table rule.
        ''' </summary>
        Public Sub MoveLast()

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
            End If

            iRowPointer = m_Ds.Tables(0).Rows.Count
        End Sub

        ''' <summary>
        ''' Sets 1 whatever the row count. On an empty table 1 equals Count+1, so EOF is immediately
        ''' True.
        ''' </summary>
        Public Sub MoveFirst()

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: Row is not setable. There are multi or no tables existing in the dataset.")
            End If

            iRowPointer = 1

        End Sub

        ''' <summary>
        ''' An empty table always reports EOF, whatever the pointer is. Otherwise EOF is True only
        ''' at Count+1, which for 2 rows is pointer 3.
        ''' </summary>
        Public Function EOF() As Boolean

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: No EOF information available. There are multi or no tables existing in the dataset.")
            End If

            If m_Ds.Tables(0).Rows.Count = 0 Then
                Return True
            End If

            Return (iRowPointer = (m_Ds.Tables(0).Rows.Count + 1))
        End Function

        ''' <summary>
        ''' An empty table reports False even though the pointer may be 0. Callers loop on EOF, not
        ''' BOF, for empty results.
        ''' </summary>
        Public Function BOF() As Boolean

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: No EOF information available. There are multi or no tables existing in the dataset.")
            End If

            If m_Ds.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            Return (iRowPointer = 0)

        End Function

        ''' <summary>
        ''' Counts rows of the first table only. Deleted rows that are still in the collection are
        ''' included.
        ''' </summary>
        Public Function Count() As Integer

            If State = AtlDsState.MultiTable Or State = AtlDsState.NoTables Then
                Throw New Exception("Error: No Count information available. There are multi or no tables existing in the dataset.")
            End If

            Return m_Ds.Tables(0).Rows.Count

        End Function

        ''' <summary>
        ''' Values outside 0..Count are silently ignored, so EOF (Count+1) cannot be set here. The
        ''' setter calls Count, so it throws in MultiTable and NoTables states.
        ''' </summary>
        Public Property RowPointer As Integer
            Set(value As Integer)
                If value <= Count() AndAlso value >= 0 Then
                    iRowPointer = value
                End If
                ' Do nothing.. Me.RowPointer will be set after a requery
                ' after  changing length (set or TOP in sql select)
            End Set
            Get
                Return iRowPointer
            End Get

        End Property


        ''' <summary>
        ''' Uses the connection given at construction or through Connection. The default table name
        ''' "A" matches AddTable's default.
        ''' </summary>
        Public Function OpenTable(pSql As String, Optional pTableName As String = "A", Optional pClearAll As Boolean = False, Optional Hierarchical As Boolean = False) As Boolean

            If m_Connection Is Nothing Then
                Throw New Exception("Error in ALDETOR_Dataset. Not instantiated with a valid connection.")
            End If

            OpenTable = OpenTable(pSql, m_Connection, pTableName, pClearAll, Hierarchical)

        End Function


        ''' <summary>
        ''' Every public open goes through here, and m_ReadOnly is cleared before delegating.
        ''' </summary>
        Public Function OpenTable(pSql As String, pCon As ALDETOR_DBConnection, pTableName As String, Optional pClearAll As Boolean = False, Optional Hierarchical As Boolean = False) As Boolean
            m_ReadOnly = False
            Return m_OpenTable(pSql, pCon, pTableName, pClearAll, Hierarchical)
        End Function


        ''' <summary>
        ''' Allowed only in SingleTable, SingleTableNoRecords and MultiTableHierarchical states.
        ''' Readonly states and states built by AddTable or AddDataSqlDataReader fall through to the
        ''' exception at the end. Pushes pending changes of Tables(0) and then re-reads it unless
        ''' pNoRefill is set.
        ''' </summary>
        Public Function Update(Optional pNoRefill As Boolean = False) As Boolean

            Dim sError As String = "ERROR"

            ' Hierarchical ondersteuning toegevoegd
            If m_State = ALDETOR_DataSet.AtlDsState.SingleTable Or _
               m_State = ALDETOR_DataSet.AtlDsState.SingleTableNoRecords Or _
               m_State = AtlDsState.MultiTableHierarchical Then ' Only update possible with one table

                'Only update possible equal or more changed or added records.
                Try
                    ' Runs the adapter's insert, update and delete commands for each changed row
                    ' of the first table.
                    m_Sd.Update(m_Ds, m_Ds.Tables(0).TableName)
                    ' Because the adapter was created with MissingSchemaAction.AddWithKey, the
                    ' table carries a primary key. Fill therefore refreshes matching rows by key
                    ' instead of appending duplicates.
                    If Not pNoRefill Then m_Sd.Fill(m_Ds.Tables(0))
                    Return True

                Catch DBex As DBConcurrencyException
                    ' The adapter raises this when a command affects zero rows, for example when
                    ' the row was changed or deleted by someone else. The message is a fixed key
                    ' string, not readable text.
                    Throw New Exception("c_RECORD_GEWIJZIGD")
                Catch ex As SqlException
                    Dim eErrText As String = ""
                    ' Only rows that carry column errors add text. A row with no errors yields an
                    ' empty GetColumnsInError.
                    For Each row As DataRow In m_Ds.Tables(0).Rows
                        ' Om het gewenste record te vinden maken wij gebruik van de 
                        ' geretourneerde lijst van kolommen met fouten 
                        For Each col As DataColumn In row.GetColumnsInError
                            AddStr(eErrText, col.ColumnName & ": " & row.GetColumnError(col))
                            AddStr(eErrText, "")
                        Next
                    Next
                    AddStr(sError, eErrText)
                    If Not m_Sd.UpdateCommand Is Nothing Then
                        AddStr(sError, m_Sd.UpdateCommand.CommandText)
                        AddStr(sError, "")

                        ' Adds each update-command parameter with its current value, which shows
                        ' the last row the adapter tried to write.
                        For Each param As SqlClient.SqlParameter In m_Sd.UpdateCommand.Parameters
                            AddStr(sError, String.Format("{0}: {1}", param.ParameterName, param.Value))
                        Next
                    End If
                    AddStr(sError, "")
                    ' The original SqlException travels as the inner exception, so its number and
                    ' message stay available to the caller.
                    Throw New Exception("SqlException", ex)
                Catch ex2 As DataException
                    Dim eErrText As String = ""
                    For Each row As DataRow In m_Ds.Tables(0).Rows
                        ' Om het gewenste record te vinden maken wij gebruik van de 
                        ' geretourneerde lijst van kolommen met fouten 
                        For Each col As DataColumn In row.GetColumnsInError
                            AddStr(eErrText, col.ColumnName & ": " & row.GetColumnError(col))
                            AddStr(eErrText, "")
                        Next
                    Next
                    AddStr(sError, eErrText)
                    If Not m_Sd.UpdateCommand Is Nothing Then
                        AddStr(sError, m_Sd.UpdateCommand.CommandText)
                        AddStr(sError, "")
                        For Each param As SqlClient.SqlParameter In m_Sd.UpdateCommand.Parameters
                            AddStr(sError, String.Format("{0}: {1}", param.ParameterName, param.Value))
                        Next
                    End If
                    AddStr(sError, "")
                    Throw New Exception(ex2.Message, ex2)
                Catch ex3 As System.Data.SqlTypes.SqlTypeException
                    Dim eErrText As String = ""
                    For Each row As DataRow In m_Ds.Tables(0).Rows
                        ' Om het gewenste record te vinden maken wij gebruik van de 
                        ' geretourneerde lijst van kolommen met fouten 
                        For Each col As DataColumn In row.GetColumnsInError
                            AddStr(eErrText, col.ColumnName & ": " & row.GetColumnError(col))
                            AddStr(eErrText, "")
                        Next

                    Next
                    AddStr(sError, eErrText)
                    AddStr(sError, m_Sd.UpdateCommand.CommandText)
                    AddStr(sError, "")
                    For Each param As SqlClient.SqlParameter In m_Sd.UpdateCommand.Parameters
                        AddStr(sError, param.ParameterName & ": " & param.Value.ToString)
                    Next
                    AddStr(sError, "")
                    Throw New Exception(ex3.Message, ex3)
                Catch ex4 As Exception
                    Dim eErrText As String = ""
                    For Each row As DataRow In m_Ds.Tables(0).Rows
                        ' Om het gewenste record te vinden maken wij gebruik van de 
                        ' geretourneerde lijst van kolommen met fouten 
                        For Each col As DataColumn In row.GetColumnsInError
                            AddStr(eErrText, col.ColumnName & ": " & row.GetColumnError(col))
                            AddStr(eErrText, "")
                        Next

                    Next
                    If Not m_Sd.UpdateCommand Is Nothing Then
                        AddStr(sError, eErrText)
                        AddStr(sError, m_Sd.UpdateCommand.CommandText.ToString)
                        AddStr(sError, "")

                        For Each param As SqlClient.SqlParameter In m_Sd.UpdateCommand.Parameters
                            AddStr(sError, param.ParameterName & ": " & param.Value.ToString)
                        Next
                    End If
                    AddStr(sError, "")
                    Throw New Exception(ex4.Message, ex4)
                End Try
            Else
                ' Reached for NoTables, MultiTable and both readonly states.
                Throw New Exception("No updates possible with multiple DataTables in ALDETOR_Dataset")
            End If


        End Function


        ''' <summary>
        ''' Removes the named table only when the collection allows it; CanRemove is False, for
        ''' example, while the table takes part in a relation or constraint. State is then derived
        ''' from what is left: 0 tables gives NoTables, 1 gives ReadonlySingleTable, and 2 or more
        ''' leaves the state unchanged.
        ''' </summary>
        Public Sub CloseTable(pTablename As String)
            If Ds.Tables.Contains(pTablename) Then
                If Ds.Tables.CanRemove(Ds.Tables(pTablename)) Then
                    Ds.Tables.Remove(pTablename)

                    'Set State from object based on DataSet.SingleTable
                    'If object is SingleTable then setstate will set correct state.

                    If Ds.Tables.Count = 0 Then
                        State = AtlDsState.NoTables


                    ElseIf Ds.Tables.Count = 1 Then

                        ' The table that is left can still be browsed with the cursor, but Update
                        ' refuses this state. If the state changes, the State setter moves the
                        ' pointer back to 1.
                        State = AtlDsState.ReadonlySingleTable

                    End If

                Else
                    Throw New Exception("Table " & pTablename & " can't be removed")
                End If
            Else
                Throw New Exception("Table " & pTablename & " does not exist")
            End If

        End Sub

        ''' <summary>
        ''' Relations are cleared before the tables so that tables linked by a relation can be
        ''' removed. m_Sd and the connection are kept.
        ''' </summary>
        Public Sub CloseDataset()
            Ds.Relations.Clear()
            Ds.Tables.Clear()
            State = AtlDsState.NoTables
        End Sub

        Public Property Connection() As ALDETOR_DBConnection
            Set(Value As ALDETOR_DBConnection)
                m_Connection = Value
            End Set
            Get
                Return m_Connection
            End Get
        End Property

        ''' <summary>
        ''' Replaces the DataSet without touching State or iRowPointer. The caller must set a State
        ''' that matches the new contents.
        ''' </summary>
        Public Property Ds As DataSet
            Set(Value As DataSet)
                m_Ds = Value
            End Set
            Get
                Return m_Ds
            End Get
        End Property

        ''' <summary>
        ''' Whatever adapter is set here is used by Update and AddToInsertCommand until the next
        ''' fill replaces it.
        ''' </summary>
        Public Property Sd As SqlDataAdapter
            Set(Value As SqlDataAdapter)
                m_Sd = Value
            End Set
            Get
                Return m_Sd
            End Get
        End Property


        ''' <summary>
        ''' Returns Nothing only when there are no tables. With tables present, an out-of-range
        ''' index still throws from the collection.
        ''' </summary>
        Default Public ReadOnly Property Tables(Index As Integer) As DataTable

            Get
                If m_Ds.Tables.Count > 0 Then Return m_Ds.Tables(Index) Else Return Nothing
            End Get

        End Property

        ''' <summary>
        ''' The DataTableCollection string indexer returns Nothing for an unknown name rather than
        ''' throwing.
        ''' </summary>
        Default Public ReadOnly Property Tables(Name As String) As DataTable

            Get
                Return m_Ds.Tables(Name)
            End Get

        End Property


        ''' <summary>
        ''' Renames the caller's table object before adding it. Tables.Add throws if the name is
        ''' already taken or the table already belongs to another DataSet. Added tables are always
        ''' marked readonly, so Update rejects them.
        ''' </summary>
        Public Function AddTable(pTable As DataTable, Optional pTableName As String = "A") As Boolean

            pTable.TableName = pTableName
            m_Ds.Tables.Add(pTable)

            If m_Ds.Tables.Count = 1 Then
                'Only one table, so state must be aSingleTable
                Me.State = AtlDsState.ReadonlySingleTable
            ElseIf m_Ds.Tables.Count > 1 Then
                'So must be With or More tables so state must be aMultiTable
                Me.State = AtlDsState.ReadonlyMultiTable
            Else
                'No tables, State must be NoTables
                Me.State = AtlDsState.NoTables
            End If
            Return True

        End Function
        ''' <summary>
        ''' Copies a reader into a new untyped table and makes it the only table in the DataSet. The
        ''' reader is read to its end but not closed here.
        ''' </summary>
        Public Sub AddDataSqlDataReader(pDr As SqlDataReader, pTableName As String)

            ' Add Columns
            Dim i As Integer

            Dim lTable As New DataTable

            For i = 0 To pDr.FieldCount - 1

                ' A DataColumn created without a type defaults to String, so every value read
                ' below is stored in text form. An integer 5 is kept as "5".
                Dim lCol As New DataColumn

                lCol.ColumnName = pDr.GetName(i)
                lTable.Columns.Add(lCol)

            Next

            ' read all records from pDr 

            While pDr.Read

                ' Add Rows
                Dim lRow As DataRow
                lRow = lTable.NewRow

                For i = 0 To pDr.FieldCount - 1

                    ' Assignment by ordinal depends on the table having been built with the
                    ' reader's column order just above.
                    lRow(i) = pDr.Item(i)

                Next
                lTable.Rows.Add(lRow)

            End While

            ' Clearing the old table of the same name is followed by Tables.Clear, which drops
            ' every existing table anyway.
            If Ds.Tables.Contains(pTableName) Then
                Ds.Tables(pTableName).Clear()
            End If
            lTable.TableName = pTableName
            Ds.Tables.Clear()
            Ds.Tables.Add(lTable)
            ' The pointer is also set explicitly because the State setter resets it only when the
            ' state actually changes. If the state was already ReadonlySingleTable, the old
            ' pointer would otherwise remain.
            State = AtlDsState.ReadonlySingleTable
            iRowPointer = 1

        End Sub


        ''' <summary>
        ''' The setter does nothing when the value is unchanged. On a change to any single-table
        ''' state it moves the cursor to the first row, then raises StateChange.
        ''' </summary>
        Public Property State() As AtlDsState
            Get
                Return m_State
            End Get
            Set(Value As AtlDsState)

                If m_State <> Value Then

                    m_State = Value

                    If m_State = AtlDsState.SingleTable Or _
                       m_State = AtlDsState.SingleTableNoRecords Or _
                       m_State = AtlDsState.ReadonlySingleTable Then ' Row is only accessible in SingleTable state

                        iRowPointer = 1

                    End If

                    RaiseEvent StateChange(m_State)

                End If
            End Set
        End Property

        ''' <summary>
        ''' Appends extra SQL to the adapter's generated insert text, so the additions run after
        ''' each inserted row. This needs an InsertCommand, which m_OpenTable creates only when it
        ''' fills the first table.
        ''' </summary>
        Public Sub AddToInsertCommand(Sql As String)
            Dim sCommandText As String = ""

            sCommandText = m_Sd.InsertCommand.CommandText
            AddStr(sCommandText, Sql)

            m_Sd.InsertCommand.CommandText = sCommandText
        End Sub


        ''' <summary>
        ''' Inserts one row in its own batch transaction and reads the new identity back through an
        ''' output parameter. pField and pValue are placed into the SQL text unchanged, so pValue
        ''' must already be a SQL literal. For table T, field Name and value 'x' the batch holds
        ''' INSERT INTO T (Name) VALUES ('x').
        ''' </summary>
        Public Function GetNewIdent(pTableName As String, pIdentityField As String, pField As String, pValue As String) As Integer

            Dim l_sql As New SqlCommand

            Try

                Dim strInsertSql As String = ""
                AddStr(strInsertSql, "Begin Transaction")
                AddStr(strInsertSql, "INSERT INTO " & pTableName & " (" & pField & ") VALUES (" & pValue & ")")
                AddStr(strInsertSql, "SET @Identity = SCOPE_IDENTITY()")
                AddStr(strInsertSql, "Commit")
                l_sql.CommandText = strInsertSql
                ' When the connection has an open transaction, the command must be enlisted in it
                ' or SqlClient refuses to execute it on that connection.
                If Not m_Connection.Transaction Is Nothing Then
                    l_sql.Transaction = m_Connection.Transaction
                End If
                l_sql.CommandType = CommandType.Text
                l_sql.Connection = m_Connection.SqlConnection

                ' Size 0 is ignored for an int, and pIdentityField only sets the parameter's
                ' source column. The value comes from SCOPE_IDENTITY, which limits it to the
                ' identity created by this batch's insert.
                Dim l_param As SqlClient.SqlParameter = l_sql.Parameters.Add("@Identity", SqlDbType.Int, 0, pIdentityField)
                l_param.Direction = Data.ParameterDirection.Output
                l_sql.ExecuteNonQuery()
                GetNewIdent = CInt(l_param.Value)

            Catch ex As Exception

                Throw New Exception("Er is een fout opgetreden bij het ophalen van een Identity column. Tabel: " & pTableName & ", Veld: " & pIdentityField, ex)

            End Try

        End Function


        ''' <summary>
        ''' Runs a statement on the current connection, which must already be open. The result is
        ''' CBool of the affected-row count: 0 gives False, and any other value, including the -1
        ''' that SqlClient returns for statements without a row count, gives True.
        ''' </summary>
        Public Function Execute(pSql As String) As Boolean

            Try

                If Not m_Connection Is Nothing AndAlso m_Connection.SqlConnection.State = ConnectionState.Open Then

                    Dim sc As New SqlCommand(pSql, m_Connection.SqlConnection)

                    ' The command is enlisted in the connection's transaction when one exists, as
                    ' in GetNewIdent.
                    If Not m_Connection.Transaction Is Nothing Then
                        sc.Transaction = m_Connection.Transaction
                    End If

                    Execute = CBool(sc.ExecuteNonQuery())

                Else

                    Throw New Exception("Connection not instantiated or not valid to execute query.")

                End If

            Catch exi As InvalidOperationException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", exi)
            Catch exs As SqlException
                Throw New Exception("Error in ALDETOR_DataSet during fill.", exs)
            Catch ex As Exception
                Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
            End Try

        End Function


        ''' <summary>
        ''' ReadXml merges into the current DataSet, using a schema in the file or inferring one.
        ''' State and the cursor are not updated, so the cursor methods still see the previous
        ''' state.
        ''' </summary>
        Public Function LoadFromFile(pFileNameInclPath As String) As Boolean

            m_Ds.ReadXml(pFileNameInclPath, XmlReadMode.Auto)

        End Function


        ''' <summary>
        ''' Writing the schema inline lets LoadFromFile's Auto mode rebuild the column types and
        ''' keys.
        ''' </summary>
        Public Function SaveToFile(pFileNameInclPath As String) As Boolean

            m_Ds.WriteXml(pFileNameInclPath, XmlWriteMode.WriteSchema)

        End Function

        ''' <summary>
        ''' Central fill routine. It clears the DataSet when asked to or when the table name is
        ''' already present, enforces the two-table limit for hierarchical sets, and adopts pCon as
        ''' the stored connection. It then builds an adapter with generated commands for the first
        ''' table, fills, and derives State from the table count and the Hierarchical flag.
        ''' </summary>
        Private Function m_OpenTable(pSql As String,
                                     pCon As ALDETOR_DBConnection,
                                     pTableName As String,
                                     Optional pClearAll As Boolean = False,
                                     Optional Hierarchical As Boolean = False) As Boolean

            ' An existing table name clears the whole DataSet, not just that table. Reopening "A"
            ' while "A" and "B" are loaded drops both.
            If pClearAll = True Or (Ds.Tables.Count >= 1 And Ds.Tables.Contains(pTableName) = True) Then
                Ds.Tables.Clear()
                State = AtlDsState.NoTables
            End If

            ' The limit is checked before loading. Hitting it shows a message box and returns
            ' False with nothing changed.
            If Hierarchical Then
                ' Check tables if dataset allready contains 2 tables.
                If Ds.Tables.Count >= 2 Then
                    'Give msgBox
                    MsgBox("Hierarchical datasets cannot contain more then 2 tables", MsgBoxStyle.Exclamation)
                    Exit Function
                Else
                    ' Set before the fill so that the condition below sees a hierarchical set.
                    State = AtlDsState.MultiTableHierarchical

                End If
            End If

            If Not pCon Is m_Connection Then
                m_Connection = pCon
            End If
            ' When table allready exists remove it
            If Ds.Tables.Contains(pTableName) Then
                Ds.Tables.Remove(pTableName)

                If Ds.Tables.Count = 0 Then
                    State = AtlDsState.NoTables
                Else
                    State = AtlDsState.MultiTable
                End If
            End If


            ' The fill path runs when the name is new and this is not a hierarchical set that
            ' already has more than one table.
            If Not Ds.Tables.Contains(pTableName) And Not (State = AtlDsState.MultiTableHierarchical And Ds.Tables.Count > 1) Then

                m_Sd = New SqlDataAdapter(pSql, pCon.SqlConnection)

                ' The builder derives insert, update and delete commands from the select.
                ' MissingSchemaAction.AddWithKey adds primary-key information to the table, which
                ' the builder and the refill in Update rely on.
                Dim l_SqlCommandBuilder As New SqlCommandBuilder(m_Sd)
                m_Sd.MissingSchemaAction = MissingSchemaAction.AddWithKey

                ' Only for the first table (Because Fill will look at the state for the first table)
                ' Only specify the update, insert AND delete commands

                If Ds.Tables.Count = 0 Then
                    Try
                        ' When the select has no key or joins several tables, the builder throws.
                        ' The empty Catch then leaves the remaining commands unset, so the table
                        ' can still be read.
                        m_Sd.UpdateCommand = l_SqlCommandBuilder.GetUpdateCommand()
                        m_Sd.InsertCommand = l_SqlCommandBuilder.GetInsertCommand()
                        m_Sd.DeleteCommand = l_SqlCommandBuilder.GetDeleteCommand()
                    Catch
                    End Try

                    If Not m_Connection.Transaction Is Nothing Then
                        m_Sd.SelectCommand.Transaction = m_Connection.Transaction

                        ' A command that was never generated is Nothing here. The resulting
                        ' exception is swallowed and stops enlisting at that command.
                        Try
                            m_Sd.UpdateCommand.Transaction = m_Connection.Transaction
                            m_Sd.InsertCommand.Transaction = m_Connection.Transaction
                            m_Sd.DeleteCommand.Transaction = m_Connection.Transaction
                        Catch
                        End Try

                    End If

                ElseIf Not m_Connection.Transaction Is Nothing Then
                    m_Sd.SelectCommand.Transaction = m_Connection.Transaction
                End If

                Try
                    ' Creates or fills the table named pTableName in Ds, with key schema.
                    m_Sd.Fill(Ds, pTableName)

                    ' With a single table, rows give SingleTable and no rows give
                    ' SingleTableNoRecords. With more tables, the state is MultiTableHierarchical
                    ' or MultiTable depending on the flag. A first open returning 0 rows leaves
                    ' the pointer at 1, which is EOF.
                    If Ds.Tables(pTableName).Rows.Count > 0 Then ' Rows.Count > 0 (Not eof)
                        m_OpenTable = True

                        If Ds.Tables.Count = 1 Then

                            State = AtlDsState.SingleTable

                        ElseIf Hierarchical = True Then

                            State = AtlDsState.MultiTableHierarchical

                        Else
                            State = AtlDsState.MultiTable

                        End If

                    Else '==> Table.rows.count = 0 (eof)

                        If Ds.Tables.Count = 1 Then
                            State = AtlDsState.SingleTableNoRecords
                        ElseIf Hierarchical = True Then
                            State = AtlDsState.MultiTableHierarchical
                        Else
                            State = AtlDsState.MultiTable
                        End If

                    End If

                Catch exi As InvalidOperationException
                    Throw New Exception("Error in ALDETOR_DataSet during fill." & vbCrLf & vbCrLf & exi.Message, exi)
                Catch exs As SqlException
                    ' Adds the SQL Server error number to the message. The original exception
                    ' stays as the inner exception.
                    Throw New Exception("Error in ALDETOR_DataSet during fill." & vbCrLf & vbCrLf & exs.Number & ", " & exs.Message, exs)
                Catch ex As Exception
                    Throw New Exception("Error in ALDETOR_DataSet during fill." & vbCrLf & vbCrLf & ex.Message, ex)
                End Try

            Else 'Only available at Hierarchical open

                ' Adds a second table built by BuildDataTable from the same query and connection
                ' instead of filling through m_Sd. m_Sd therefore still belongs to the first
                ' table.
                If State = AtlDsState.MultiTableHierarchical And Ds.Tables.Count = 1 Then

                    Dim l_dataTable As DataTable = BuildDataTable(pSql, m_Connection, False)
                    Ds.Tables.Add(l_dataTable)

                End If

            End If


        End Function

    End Class

End Namespace
