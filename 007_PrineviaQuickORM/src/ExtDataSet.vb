Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Wraps a DataSet and keeps a row cursor over its first table. The cursor and edit members
''' accept only a dataset with exactly one table, with or without rows. Fill builds the adapter
''' commands that Update later uses.
''' </summary>
Public Class ExtDataSet
    Implements IDisposable

    Public Delegate Sub DatasetUpdatedEventHandler()
    Public Event DatasetUpdated As DatasetUpdatedEventHandler

    Public Delegate Sub RowUpdatedEventHandler(ByVal e As SqlRowUpdatedEventArgs)
    Public Event RowUpdated As RowUpdatedEventHandler

    Public Delegate Sub RowInsertedEventHandler(ByVal e As SqlRowUpdatedEventArgs)
    Public Event RowInserted As RowInsertedEventHandler

    Public Delegate Sub StateChangeEventHandler(ByVal newState As ExtDataSetState)
    Public Event StateChange As StateChangeEventHandler

    Private m_connection As ExtSqlConnection
    Private WithEvents m_dataSet As DataSet
    Private WithEvents m_sqlDataAdapter As SqlClient.SqlDataAdapter
    Private m_disposed As Boolean = False
    Private m_readOnly As Boolean = False
    ''' <summary>
    ''' The valid range depends on RowPointerMode. In ZeroBased mode rows are 0 to Count-1 and
    ''' EOF is at Count. In the other mode rows are 1 to Count and EOF is at Count+1. Example:
    ''' with 3 rows in the non-zero-based mode, rows are 1, 2, 3 and EOF is at 4.
    ''' </summary>
    Private m_rowPointer As Integer = 0
    Private m_commandTimeout As Integer = 60
    Private m_selectCommand As ExtSqlCommand = Nothing

    ''' <summary>
    ''' The commandtimeout in seconds
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CommandTimeout() As Integer
        Get
            Return m_commandTimeout
        End Get
        Set(ByVal value As Integer)
            m_commandTimeout = value
        End Set
    End Property

    Public Property Connection() As ExtSqlConnection
        Get
            Return m_connection
        End Get
        Set(ByVal value As ExtSqlConnection)
            m_connection = value
        End Set
    End Property

    Public ReadOnly Property SqlDataAdapter() As SqlClient.SqlDataAdapter
        Get
            Return m_sqlDataAdapter
        End Get
    End Property

    Public Sub New()
        m_dataSet = New DataSet
        RowPointerMode = ExtRowPointerMode.ZeroBased
    End Sub

    Public Sub New(ByVal connection As ExtSqlConnection)
        m_dataSet = New DataSet
        RowPointerMode = ExtRowPointerMode.ZeroBased
        m_connection = connection
    End Sub

    Public Sub New(ByVal dataSet As DataSet)
        m_dataSet = New DataSet

        'Overrule the connection for this Abstract DataSet with 
        'a completely filled in DataSet object.
        m_dataSet = dataSet
        RowPointerMode = ExtRowPointerMode.ZeroBased

        ' The supplied DataSet is adopted by reference and no adapter exists. Update throws,
        ' Reload does nothing, and Dispose disposes the caller's DataSet.
        m_readOnly = True
    End Sub

    Public ReadOnly Property BOF() As [Boolean]
        Get
            'Warning (DATATABLE): If you want to use a ExtDataSet for edit purposes, make sure
            ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
            ' Select * From SomeTable TABLE will return more tables i.e.:
            ' - SomeTable (the table you request)
            ' - SomeTable_Columns_Descriptions
            ' - SomeTable_Columns (for internal ORM purposes)
            '
            'In this version BOF is only supported for ExtDataSet's that contain a single table.
            If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
                Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                            "No BOF information available. There are multiple or no tables existing in the dataset.")
            End If

            ' With no rows, BOF returns False and EOF True, so a loop on EOF reads no row.
            If m_dataSet.Tables(0).Rows.Count = 0 Then
                Return False
            Else
                Return (m_rowPointer = If(RowPointerMode = ExtRowPointerMode.ZeroBased, -1, 0))
            End If
        End Get
    End Property


    Public ReadOnly Property ConnectionString() As String
        Get
            If m_connection Is Nothing Then
                Return Nothing
            Else
                Return Me.m_connection.ConnectionString
            End If
        End Get
    End Property

    Public ReadOnly Property CurrentRow() As DataRow
        Get
            'Warning (DATATABLE): If you want to use a ExtDataSet for edit purposes, make sure
            ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
            ' Select * From SomeTable TABLE will return more tables i.e.:
            ' - SomeTable (the table you request)
            ' - SomeTable_Columns_Descriptions
            ' - SomeTable_Columns (for internal ORM purposes)
            '
            'In this version CurrentRow is only supported for ExtDataSet's that contain a single table.
            If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
                Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                            "No ROW information available. There are multiple or no tables existing in the dataset.")
            End If

            If (RowPointerMode = ExtRowPointerMode.ZeroBased) Then
                ' Example: with 3 rows in ZeroBased mode, only pointers 0 to 2 return a row; 3
                ' (EOF) throws RowPointerOutOfRange.
                If m_rowPointer < 0 Or m_rowPointer > (m_dataSet.Tables(0).Rows.Count - 1) Then
                    Throw New ExtDataSetException(ExtDataSetExceptionCode.RowPointerOutOfRange, "Row pointer out of range.")
                End If
                Return Me.m_dataSet.Tables(0).Rows(m_rowPointer)

            Else
                If m_rowPointer < 1 Or m_rowPointer > m_dataSet.Tables(0).Rows.Count Then
                    Throw New ExtDataSetException(ExtDataSetExceptionCode.RowPointerOutOfRange, "Row pointer out of range.")
                End If

                Return Me.m_dataSet.Tables(0).Rows(m_rowPointer - 1)

            End If

        End Get
    End Property

    Public Property DataAdapter() As SqlDataAdapter
        Get
            Return Me.m_sqlDataAdapter
        End Get
        Set(ByVal value As SqlDataAdapter)
            Me.m_sqlDataAdapter = value
        End Set
    End Property

    Public ReadOnly Property DataSet() As DataSet
        Get
            Return m_dataSet
        End Get
    End Property

    Public ReadOnly Property EOF() As [Boolean]
        Get
            'Warning (DATATABLE): If you want to use a ExtDataSet for edit purposes, make sure
            ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
            ' Select * From SomeTable TABLE will return more tables i.e.:
            ' - SomeTable (the table you request)
            ' - SomeTable_Columns_Descriptions
            ' - SomeTable_Columns (for internal ORM purposes)
            '
            'In this version EOF is only supported for ExtDataSet's that contain a single table.
            If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
                Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                            "No EOF information available. There are multiple or no tables existing in the dataset.")
            End If

            ' Assigning to EOF sets the property's return value. EOF is one past the last row:
            ' Count in ZeroBased mode, Count+1 otherwise.
            If m_dataSet.Tables(0).Rows.Count = 0 Then
                EOF = True
            Else
                If RowPointerMode = ExtRowPointerMode.ZeroBased Then
                    EOF = (m_rowPointer = m_dataSet.Tables(0).Rows.Count)
                Else
                    EOF = (m_rowPointer = m_dataSet.Tables(0).Rows.Count + 1)
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property FirstTable() As DataTable
        Get
            ' With no tables this throws, whereas FirstRow returns Nothing.
            Return Me.m_dataSet.Tables(0)
        End Get
    End Property

    Public ReadOnly Property FirstRow() As DataRow
        Get
            If Me.m_dataSet Is Nothing Then
                Return Nothing
            ElseIf Me.m_dataSet.Tables.Count = 0 Then
                Return Nothing
            ElseIf Me.m_dataSet.Tables(0).Rows.Count = 0 Then
                Return Nothing
            Else
                Return Me.m_dataSet.Tables(0).Rows(0)
            End If
        End Get
    End Property

    Public ReadOnly Property FirstView() As DataView
        Get
            ' A new DataView is created on every call, so a sort or filter set on one view is
            ' not kept.
            Return New DataView(Me.m_dataSet.Tables(0))
        End Get
    End Property

    Public ReadOnly Property HasChanges() As Boolean
        Get
            Return m_dataSet.HasChanges
        End Get
    End Property

    ''' <summary>
    ''' Changing the mode does not adjust m_rowPointer, so the same number then selects a
    ''' different row. Example: pointer 1 is the second row in ZeroBased mode and the first row
    ''' after switching.
    ''' </summary>
    Public Property RowPointerMode() As ExtRowPointerMode


    Public ReadOnly Property Row() As DataRow
        'Identical with CurrentRow
        Get
            Return CurrentRow
        End Get

    End Property

    ''' <summary>
    ''' Gets the total number of rows from the table.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RowCount() As Integer
        Get
            'Warning (DATATABLE): If you want to use a ExtDataSet for edit purposes, make sure
            ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
            ' Select * From SomeTable TABLE will return more tables i.e.:
            ' - SomeTable (the table you request)
            ' - SomeTable_Columns_Descriptions
            ' - SomeTable_Columns (for internal ORM purposes)
            '
            'In this version RowCount is only supported for ExtDataSet's that contain a single table.
            If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
                Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                            "No count information available. There are multiple or no tables existing in the dataset.")
            End If

            Return m_dataSet.Tables(0).Rows.Count
        End Get
    End Property

    Public ReadOnly Property Rows() As DataRowCollection
        Get
            'Warning (DATATABLE): If you want to use a ExtDataSet for edit purposes, make sure
            ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
            ' Select * From SomeTable TABLE will return more tables i.e.:
            ' - SomeTable (the table you request)
            ' - SomeTable_Columns_Descriptions
            ' - SomeTable_Columns (for internal ORM purposes)
            '
            'In this version Rows is only supported for ExtDataSet's that contain a single table.
            If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
                Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                            "No count information available. There are multiple or no tables existing in the dataset.")
            End If

            Return m_dataSet.Tables(0).Rows
        End Get
    End Property

    Public ReadOnly Property State() As ExtDataSetState
        Get
            ' SingleTableNoRows is kept separate from Empty so that cursor members and NewRow
            ' accept an empty single table, such as one from CreateEmptyDataSet. Only Empty
            ' and MultipleTables are rejected.
            If m_dataSet Is Nothing Then
                Return ExtDataSetState.Empty
            ElseIf m_dataSet.Tables.Count = 0 Then
                Return ExtDataSetState.Empty
            ElseIf m_dataSet.Tables.Count = 1 Then
                If m_dataSet.Tables(0).Rows.Count = 0 Then
                    Return ExtDataSetState.SingleTableNoRows
                Else
                    Return ExtDataSetState.SingleTable
                End If
            Else
                If m_dataSet.Tables.Count > 1 Then
                    Return ExtDataSetState.MultipleTables
                Else
                    Return ExtDataSetState.Empty
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property TableCount() As Integer
        Get
            Return m_dataSet.Tables.Count
        End Get
    End Property

    Default Public ReadOnly Property Tables(ByVal index As Integer) As DataTable
        Get
            ' Nothing is returned only when there are no tables. An out-of-range index with
            ' tables present still throws.
            If m_dataSet.Tables.Count > 0 Then
                Return m_dataSet.Tables(index)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Default Public ReadOnly Property Tables(ByVal name As String) As DataTable
        Get
            ' DataTableCollection returns Nothing for an unknown table name.
            Return m_dataSet.Tables(name)
        End Get
    End Property

    Public Shared Function CreateEmptyDataSet(ByVal connection As ExtSqlConnection, _
                                              ByVal tableName As String) As ExtDataSet

        ' TOP 0 returns the table's schema with no rows. The result is a single table in
        ' SingleTableNoRows state, ready for NewRow and Update.
        Dim cmd As New ExtSqlCommand("SELECT TOP 0 * FROM " & tableName)

        cmd.Connection = connection

        Return cmd.GetExtDataSet

    End Function

    Public Shared Function CreateEmptyDataSet(ByVal connectionString As String, _
                                              ByVal tableName As String) As ExtDataSet

        Dim cmd As New ExtSqlCommand("SELECT TOP 0 * FROM " & tableName)

        cmd.ConnectionString = connectionString

        Return cmd.GetExtDataSet

    End Function

    Public Function NewRow() As DataRow
        'Warning (DATATABLE) If you want to use a ExtDataSet for edit purposes, make sure
        ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
        ' Select * From SomeTable TABLE will return more tables i.e.:
        ' - SomeTable (the table you request)
        ' - SomeTable_Columns_Descriptions
        ' - SomeTable_Columns (for internal ORM purposes)
        '
        'In this version NEWROW is only supported for ExtDataSet's that contain a single table.
        If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
            Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                        "NewRow is not accessible. There are multiple or no tables existing in the dataset.")
        End If

        ' The new row is detached. It is not in Rows, and Update ignores it, until the caller
        ' adds it with Rows.Add.
        Return m_dataSet.Tables(0).NewRow


    End Function

    ''' <summary>
    ''' Returns -1 when there is no connection, no result row, or a NULL result.
    ''' </summary>
    Public Function GetLastIdentityForTable(ByVal tableName As String) As Integer
        Dim lastIdentity As Integer = -1

        If Not m_connection Is Nothing Then
            ' IDENT_CURRENT returns the last identity generated for the table by any session
            ' and scope, so concurrent inserts by others can be returned. Apostrophes are
            ' doubled to keep the name inside the string literal.
            Dim cmd As New ExtSqlCommand(m_connection, _
                                         "SELECT IDENT_CURRENT ('" & Replace(tableName, "'", "''") & "') AS Current_Identity")
            Dim identityRow As DataRow = cmd.GetFirstDataRow
            If Not identityRow Is Nothing Then
                If Not DBNull.Value.Equals(identityRow("Current_Identity")) Then
                    lastIdentity = CInt(identityRow("Current_Identity"))
                End If
            End If
        End If

        Return lastIdentity

    End Function

    Public Sub Fill(ByVal cmd As ExtSqlCommand)

        If Me.m_connection Is Nothing Then
            m_connection = cmd.Connection
        End If
        ' The connection must be assigned and the internal command refreshed before
        ' InternalCommand is handed to the adapter, which keeps that command object.
        If Not m_connection Is Nothing Then
            cmd.Connection = m_connection
            cmd.UpdateInternalCommand()
        End If
        m_selectCommand = cmd

        m_sqlDataAdapter = New SqlDataAdapter

        m_sqlDataAdapter.SelectCommand = cmd.InternalCommand

        ' The builder generates its commands from the adapter's SelectCommand, so that command
        ' must be set first.
        Dim builder As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(m_sqlDataAdapter)

        ' With OverwriteChanges, UPDATE and DELETE match only on key columns, so the last
        ' writer wins instead of a concurrency error being raised.
        builder.ConflictOption = ConflictOption.OverwriteChanges

        ' AddWithKey loads primary key information, so a later Fill into the same table merges
        ' rows by key instead of appending duplicates.
        m_sqlDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey

        ' These calls throw when the select returns no key column information, so a keyless
        ' query fails here before any data is loaded.
        m_sqlDataAdapter.UpdateCommand = builder.GetUpdateCommand()
        m_sqlDataAdapter.InsertCommand = builder.GetInsertCommand()
        m_sqlDataAdapter.DeleteCommand = builder.GetDeleteCommand()

        Me.m_sqlDataAdapter.Fill(m_dataSet)

    End Sub

    Public Sub Reload()

        If Not m_dataSet Is Nothing Then

            ' Without a prior Fill the adapter is Nothing and nothing happens. Existing rows
            ' are refreshed by key, but rows deleted in the database stay in the table.
            Me.m_sqlDataAdapter?.Fill(m_dataSet)

        End If

    End Sub

    Public Sub LoadFromFile(ByVal fileNameWithPath As String)
        ' Rows read from XML have no adapter, so Update throws unless Fill was also called.
        m_dataSet.ReadXml(fileNameWithPath, XmlReadMode.Auto)
    End Sub

    Public Sub MoveFirst()
        'Warning (DATATABLE) If you want to use a ExtDataSet for edit purposes, make sure
        ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
        ' Select * From SomeTable TABLE will return more tables i.e.:
        ' - SomeTable (the table you request)
        ' - SomeTable_Columns_Descriptions
        ' - SomeTable_Columns (for internal ORM purposes)
        '
        'In this version MoveFirst is only supported for ExtDataSet's that contain a single table.
        If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
            Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                        "MoveFirst is not accessible. There are multiple or no tables existing in the dataset.")
        End If

        If RowPointerMode = ExtRowPointerMode.ZeroBased Then
            m_rowPointer = 0
        Else
            m_rowPointer = 1
        End If
    End Sub

    Public Sub MoveLast()
        'Warning (DATATABLE) If you want to use a ExtDataSet for edit purposes, make sure
        ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
        ' Select * From SomeTable TABLE will return more tables i.e.:
        ' - SomeTable (the table you request)
        ' - SomeTable_Columns_Descriptions
        ' - SomeTable_Columns (for internal ORM purposes)
        '
        'In this version MoveLast is only supported for ExtDataSet's that contain a single table.
        If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
            Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                        "MoveLast is not accessible. There are multiple or no tables existing in the dataset.")
        End If

        If RowPointerMode = ExtRowPointerMode.ZeroBased Then
            m_rowPointer = m_dataSet.Tables(0).Rows.Count - 1
        Else
            m_rowPointer = m_dataSet.Tables(0).Rows.Count
        End If
    End Sub

    Public Sub MoveNext()
        'Warning (DATATABLE) If you want to use a ExtDataSet for edit purposes, make sure
        ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
        ' Select * From SomeTable TABLE will return more tables i.e.:
        ' - SomeTable (the table you request)
        ' - SomeTable_Columns_Descriptions
        ' - SomeTable_Columns (for internal ORM purposes)
        '
        'In this version MoveNext is only supported for ExtDataSet's that contain a single table.
        If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
            Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                        "MoveNext is not accessible. There are multiple or no tables existing in the dataset.")
        End If

        If RowPointerMode = ExtRowPointerMode.ZeroBased Then
            ' The pointer stops at the EOF position, so further calls at EOF are ignored.
            If m_rowPointer < (Me.m_dataSet.Tables(0).Rows.Count) Then
                m_rowPointer += 1
            End If
        Else
            If m_rowPointer < (Me.m_dataSet.Tables(0).Rows.Count + 1) Then
                m_rowPointer += 1
            End If

        End If
    End Sub

    Public Sub MovePrevious()
        'Warning (DATATABLE) If you want to use a ExtDataSet for edit purposes, make sure
        ' that your ExtDataSet only contains 1 table and NOT more than one like an DataBase.
        ' Select * From SomeTable TABLE will return more tables i.e.:
        ' - SomeTable (the table you request)
        ' - SomeTable_Columns_Descriptions
        ' - SomeTable_Columns (for internal ORM purposes)
        '
        'In this version MovePrevious is only supported for ExtDataSet's that contain a single table.
        If (Me.State = ExtDataSetState.MultipleTables Or Me.State = ExtDataSetState.Empty) Then
            Throw New ExtDataSetException(ExtDataSetExceptionCode.SingleTableRequired, _
                        "MovePrevious is not accessible. There are multiple or no tables existing in the dataset.")
        End If

        ' The lower bound is -1 in ZeroBased mode and 0 in the other mode.
        If m_rowPointer > If(RowPointerMode = ExtRowPointerMode.ZeroBased, -1, 0) Then
            m_rowPointer -= 1
        End If
    End Sub

    Public Sub SaveToFile(ByVal fileNameWithPath As String)
        m_dataSet.WriteXml(fileNameWithPath, XmlWriteMode.WriteSchema)
    End Sub

    Public Sub Update()

        ' Checks run in order: read-only, then adapter and connection, then the single-table
        ' rule.
        If (m_readOnly = True) Then
            Throw New ExtDataSetException("ExtDataSet is currently read only.")
        End If

        If m_sqlDataAdapter Is Nothing OrElse _
                m_sqlDataAdapter.SelectCommand.Connection Is Nothing Then
            Throw New ExtDataSetException("ExtDataSet is currently running in Disconnected (read only) mode.")
        End If

        If Me.State = ExtDataSetState.SingleTable Or Me.State = ExtDataSetState.SingleTableNoRows Then

            ' The adapter raises RowUpdated once for each changed row while this runs. A row
            ' that fails throws, and DatasetUpdated is not raised.
            Me.DataAdapter.Update(m_dataSet)

            RaiseEvent DatasetUpdated()

        Else
            Throw New ExtDataSetException("Update only works on a dataset that contains a single table.")
        End If

    End Sub

    'IDisposable
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Do not allow to call Dispose more than one time.

        If Not m_disposed Then

            If Not m_dataSet Is Nothing Then
                ' Because the third constructor shares its DataSet by reference, this also
                ' clears and disposes the caller's DataSet.
                m_dataSet.Tables.Clear()
                m_dataSet.Dispose()
            End If
            If Not m_sqlDataAdapter Is Nothing Then
                m_sqlDataAdapter.Dispose()
            End If

            m_disposed = True
        End If

    End Sub

    Private Sub m_sqlDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As SqlRowUpdatedEventArgs) Handles m_sqlDataAdapter.RowUpdated

        ' An insert raises RowInserted and then RowUpdated; all other statement types raise
        ' only RowUpdated.
        If e.StatementType = StatementType.Insert Then

            RaiseEvent RowInserted(e)

        End If

        RaiseEvent RowUpdated(e)

    End Sub

    Public Shared Function IsNullOrEmpty(ByVal ds As ExtDataSet) As Boolean
        If ds Is Nothing Then
            Return True
        Else
            If ds.TableCount = 0 Then
                Return True
            ElseIf ds.TableCount = 1 AndAlso ds.Tables(0).Rows.Count = 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

End Class
