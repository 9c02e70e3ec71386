' Extends the DevExpress grid view with a cancellable row and column change model, plus helpers
' for reading and writing cells. Grid events such as ValidatingEditor, ValidateRow, BeforeLeaveRow
' and the focus-changed handlers route through RaiseBeforeColChange and RaiseBeforeRowChange.
' Those helpers raise BeforeRowColChange only while their matching flag is armed, and after a move
' the view raises RowColChange and CheckColumnLock. While one of these handlers runs,
' m_EventActive is set, so SetWantedFocus stores a focus request instead of applying it;
' FocusedColumnChanged applies the request, and ResetWantedFocus clears it.
' m_AllowRowColChangeEvents is switched off while the view moves focus back itself, so its own
' handlers do not run again.
Namespace EasyControls
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraGrid.Views.Grid.GridView))> _
Public Class GridViewMappedC1
    Inherits DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Tells how the focused row relates to adding: a new row already started, a new-item row not
    ''' yet started, or an ordinary row.
    ''' </summary>
    Public Enum AddNewModeEnum
        AddNewCurrent
        AddNewPending
        NoAddNew
    End Enum

    ''' <summary>
    ''' Binds one row handle to one column of the owning view, so callers can read, write or refresh
    ''' that single cell later.
    ''' </summary>
    Public Class RowCell
        Private m_GridView As GridViewMappedC1
        Private m_GridColumn As DevExpress.XtraGrid.Columns.GridColumn = Nothing
        Private m_RowHandle As Integer

        Public Sub New(ByRef GridView As GridViewMappedC1, ByVal rowHandle As Integer, ByRef gridColumn As DevExpress.XtraGrid.Columns.GridColumn)
            m_GridView = GridView
            m_RowHandle = rowHandle
            m_GridColumn = gridColumn
        End Sub

        Public Property Value()
            Get
                Return m_GridView.GetRowCellValue(m_RowHandle, m_GridColumn)
            End Get
            Set(ByVal Value)
                ' On the new-item row, when no data source row is focused yet, the editor is
                ' opened and flagged as modified before the write. Any exception from setting that
                ' flag is ignored, and SetRowCellValue still runs.
                If m_GridView.IsNewItemRow(m_RowHandle) AndAlso m_GridView.GetFocusedDataSourceRowIndex() < 0 Then
                    m_GridView.ShowEditor()
                    If m_GridView.ActiveEditor IsNot Nothing Then
                        Try
                            m_GridView.ActiveEditor.IsModified = True
                        Catch ex As Exception

                        End Try
                    End If
                End If
                m_GridView.SetRowCellValue(m_RowHandle, m_GridColumn, Value)
            End Set
        End Property

        Public Sub Refresh()
            m_GridView.RefreshRowCell(m_RowHandle, m_GridColumn)
        End Sub

        ''' <summary>
        ''' Reads the same column from any other row. The row handle given at construction plays no
        ''' part here.
        ''' </summary>
        Public Function CellValue(ByVal rowHandle As Integer) As Object
            Return m_GridView.GetRowCellValue(rowHandle, m_GridColumn)
        End Function
    End Class

    Public Event BeforeRowColChange(ByVal sender As Object, ByVal e As C1_CancelEventArgs)
    Public Event RowColChange(ByVal sender As Object, ByVal e As C1_RowColChangeEventArgs)
    ''' <summary>
    ''' EnterKeyColumnLock is passed ByRef, so handlers can change m_EnterKeyColumnLock. Apart from
    ''' the Enter key handler, these handlers are the only code that changes it.
    ''' </summary>
    Public Event CheckColumnLock(ByVal sender As Object, ByVal lockColumns As Boolean, ByVal addNewMode As AddNewModeEnum, ByRef EnterKeyColumnLock As Boolean)

    ''' <summary>
    ''' Set by InitNewRow and cleared by RowUpdated and by each handled row change. AddNewMode uses
    ''' it to tell AddNewPending from AddNewCurrent.
    ''' </summary>
    Private m_BezigMetNieuweRegel As Boolean = False
    ''' <summary>
    ''' A column that a BeforeRowColChange handler asked to move to while an edit was validated.
    ''' CellValueChanged applies it once and then clears it.
    ''' </summary>
    Private m_SetFocusedColumn As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Private m_EnterKeyColumnLock As Boolean = False
    ''' <summary>
    ''' True when the last editor validation was accepted. HiddenEditor reads it to decide whether
    ''' to raise CheckColumnLock, then resets it.
    ''' </summary>
    Private m_EditorValidated As Boolean = False
    Private m_EditorVisible As Boolean = False
    Private m_DataChanged As Boolean = False
    ''' <summary>
    ''' Set when ValidateRow is cancelled. BeforeLeaveRow then asks BeforeRowColChange again before
    ''' letting focus leave the row.
    ''' </summary>
    Private m_CancelRowChange As Boolean = False
    ''' <summary>
    ''' Both flags start False, so the first column or row change raises no BeforeRowColChange. The
    ''' focus-changed handlers arm them after a change.
    ''' </summary>
    Private m_RaiseBeforeColChange As Boolean = False
    Private m_RaiseBeforeRowChange As Boolean = False
    ''' <summary>
    ''' Cleared around focus moves made by the view itself, so those moves skip the focus-changed
    ''' handlers.
    ''' </summary>
    Private m_AllowRowColChangeEvents As Boolean = True
    Private m_lockColumns As Boolean

    ''' <summary>
    ''' The first focus request made while m_EventActive is True. Later requests are dropped until
    ''' ResetWantedFocus clears this pair.
    ''' </summary>
    Private m_WantedColumnFocus As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Private m_WantedDeltaRowFocus As Integer = 0

    ''' <summary>
    ''' True from the start of a handled grid event until ResetWantedFocus runs. While set,
    ''' SetWantedFocus defers instead of moving focus.
    ''' </summary>
    Private m_EventActive As Boolean = False


    ''' <summary>
    ''' Default indexer on the focused row, keyed by field name. It reads and writes through the
    ''' base focused-cell calls.
    ''' </summary>
    Default Public Property FocusedRowCellValue(ByVal fieldName As String)
        Get
            Return MyBase.GetFocusedRowCellValue(fieldName)
        End Get
        Set(ByVal Value)
            MyBase.SetFocusedRowCellValue(fieldName, Value)
        End Set
    End Property

    Default Public Property FocusedRowCellValue(ByVal gridColumn As DevExpress.XtraGrid.Columns.GridColumn)
        Get
            Return MyBase.GetFocusedRowCellValue(gridColumn)
        End Get
        Set(ByVal Value)
            MyBase.SetFocusedRowCellValue(gridColumn, Value)
        End Set
    End Property

    Public ReadOnly Property EnterKeyColumnLock() As Boolean
        Get
            Return m_EnterKeyColumnLock
        End Get
    End Property

    ''' <summary>
    ''' Column position in the Columns collection, not the visible order. The getter gives -1 when
    ''' the focused column is not in the collection. The setter ignores indexes past the last
    ''' column, and in design mode it does nothing.
    ''' </summary>
    Public Property Col() As Integer
        Get
            If Me.DesignMode Then
                Return 0
            Else
                Return Me.Columns.IndexOf(Me.FocusedColumn)
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not Me.DesignMode AndAlso Value <= Me.Columns.Count - 1 Then
                Me.FocusedColumn = Me.Columns(Value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' In design mode the getter reports 0 and the setter does nothing.
    ''' </summary>
    Public Property Row() As Integer
        Get
            If Me.DesignMode Then
                Return 0
            Else
                Return Me.FocusedRowHandle
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not Me.DesignMode Then
                Me.FocusedRowHandle = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only assigning False has an effect: it clears the flag, closes any open editor and cancels
    ''' pending edits on the current row. Assigning True is ignored, because the flag is set only by
    ''' CellValueChanged.
    ''' </summary>
    Public Property DataChanged() As Boolean
        Get
            Return m_DataChanged
        End Get
        Set(ByVal Value As Boolean)
            If Not Value Then
                m_DataChanged = False
                If Me.EditActive Then
                    Me.CloseEditor(False)
                End If
                Me.CancelUpdateCurrentRow()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning False closes an open editor. Assigning True activates the editor on EditingCell
    ''' only when none is open.
    ''' </summary>
    Public Property EditActive() As Boolean
        Get
            Return Me.IsEditing
        End Get
        Set(ByVal Value As Boolean)
            If Me.IsEditing AndAlso Not Value Then
                MyBase.CloseEditor()
            ElseIf Not Me.IsEditing AndAlso Value Then
                Me.ActivateEditor(Me.EditingCell)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the hosting GridControl. Without one, the getter reports False and the setter
    ''' does nothing.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            If Me.GridControl IsNot Nothing Then
                Return Me.GridControl.Enabled
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Me.GridControl IsNot Nothing Then
                Me.GridControl.Enabled = Value
            End If
        End Set
    End Property

    Public Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal Value As Object)
            If Me.GridControl IsNot Nothing Then
                Me.GridControl.DataSource = Value
            End If
        End Set
    End Property

    Public Property LockColumns() As Boolean
        Get
            Return m_lockColumns
        End Get
        Set(ByVal Value As Boolean)
            m_lockColumns = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: when the new-item row is focused and InitNewRow has fired since the last row
    ''' change, this reports AddNewPending. Before that it reports AddNewCurrent. On any other row
    ''' it reports NoAddNew.
    ''' </summary>
    Public ReadOnly Property AddNewMode() As AddNewModeEnum
        Get
            If Me.IsNewItemRow(MyBase.FocusedRowHandle) Then
                If m_BezigMetNieuweRegel Then
                    Return AddNewModeEnum.AddNewPending
                Else
                    Return AddNewModeEnum.AddNewCurrent
                End If
            Else
                Return AddNewModeEnum.NoAddNew
            End If
        End Get
    End Property

    Public Overloads Sub Update()
        Me.UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' Outside a handled event, focus moves at once and the editor can be opened. Inside one, only
    ''' the first request is stored; FocusedColumnChanged applies its column.
    ''' </summary>
    Public Sub SetWantedFocus(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal deltaRow As Integer, Optional ByVal inEditMode As Boolean = False)
        If Not m_EventActive Then
            Me.FocusedColumn = column
            If (inEditMode) Then
                ShowEditor()
            End If
            Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "SetWantedFocus (Direct) : " & column.Name))
        Else
            If m_WantedColumnFocus Is Nothing AndAlso m_WantedDeltaRowFocus = 0 Then
                Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "SetWantedFocus : " & column.Name & " - Row delta: " & deltaRow.ToString))
                m_WantedColumnFocus = column
                m_WantedDeltaRowFocus = deltaRow
            Else
                Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "SetWantedFocus (Already Set)"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also ends the event window, so each handled focus change leaves SetWantedFocus in direct
    ''' mode afterwards.
    ''' </summary>
    Public Sub ResetWantedFocus()
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "ResetWantedFocus : m_EventActive = False "))
        m_EventActive = False
        m_WantedColumnFocus = Nothing
        m_WantedDeltaRowFocus = 0
    End Sub

    ''' <summary>
    ''' Columns are rebuilt only when the base view allows auto population and holdFields is False.
    ''' Otherwise the existing column set stays.
    ''' </summary>
    Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String, ByVal holdFields As Boolean)
        If Me.GridControl IsNot Nothing Then
            Me.GridControl.DataSource = dataSource
            Me.GridControl.DataMember = dataMember
            If MyBase.AllowAutoPopulateColumns AndAlso Not holdFields Then
                Me.PopulateColumns()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True whenever the flag was armed, even in design mode, where no event is raised. The
    ''' flag is disarmed only when the change was not cancelled, so a cancelled change asks again on
    ''' the next attempt. When unarmed, it returns False and leaves e.Cancel untouched.
    ''' </summary>
    Private Function RaiseBeforeColChange(ByVal sender As Object, ByRef e As C1_CancelEventArgs) As Boolean
        Dim [RaiseEvent] As Boolean = False
        If m_RaiseBeforeColChange Then
            e.ChangeType = C1_CancelEventArgs.C1_ColumnOrRowChange.ColumnChange
            If Not Prinevia.EasyCore.WinForms.GlobalFunctions.IsDesignMode() Then
                RaiseEvent BeforeRowColChange(Me, e)
            End If
            If Not e.Cancel Then
                m_RaiseBeforeColChange = False
            End If
            [RaiseEvent] = True
        End If
        Return [RaiseEvent]
    End Function

    ''' <summary>
    ''' Same arm, raise and disarm rule as RaiseBeforeColChange, but for row changes.
    ''' </summary>
    Private Function RaiseBeforeRowChange(ByVal sender As Object, ByRef e As C1_CancelEventArgs) As Boolean
        Dim [RaiseEvent] As Boolean = False
        If m_RaiseBeforeRowChange Then
            e.ChangeType = C1_CancelEventArgs.C1_ColumnOrRowChange.RowChange
            If Not Prinevia.EasyCore.WinForms.GlobalFunctions.IsDesignMode() Then
                RaiseEvent BeforeRowColChange(Me, e)
            End If
            If Not e.Cancel Then
                m_RaiseBeforeRowChange = False
            End If
            [RaiseEvent] = True
        End If
        Return [RaiseEvent]
    End Function

    ''' <summary>
    ''' A new-item row is discarded with CancelUpdateCurrentRow rather than deleted, because it has
    ''' no data source row yet.
    ''' </summary>
    Public Sub Delete()

        If Me.IsNewItemRow(MyBase.FocusedRowHandle) Then
            Me.CancelUpdateCurrentRow()
        Else
            Me.DeleteRow(MyBase.FocusedRowHandle)
        End If

    End Sub

    Public Sub MoveRelative(ByVal delta As Integer)
        Me.MoveBy(delta)
    End Sub

    Public Function FocusedRowCell(ByVal index As Integer) As RowCell
        Return New RowCell(Me, MyBase.FocusedRowHandle, Me.Columns(index))
    End Function

    ''' <summary>
    ''' Tries an exact column lookup first, then a case-insensitive match on FieldName. If both
    ''' fail, the RowCell holds Nothing as its column.
    ''' </summary>
    Public Function FocusedRowCell(ByVal fieldName As String) As RowCell
        Dim dataCol As DevExpress.XtraGrid.Columns.GridColumn = Me.Columns(fieldName)
        If dataCol Is Nothing Then
            dataCol = FindColumnByFieldCaseInsensetive(fieldName)
        End If

        Return New RowCell(Me, MyBase.FocusedRowHandle, dataCol)
    End Function

    Public Function FocusedRowCell(ByRef gridColumn As DevExpress.XtraGrid.Columns.GridColumn) As RowCell
        Return New RowCell(Me, MyBase.FocusedRowHandle, gridColumn)
    End Function

    Public Function GetRowCell(ByVal rowHandle As Integer, ByVal index As Integer) As RowCell
        Return New RowCell(Me, rowHandle, Me.Columns(index))
    End Function
    Public Function GetRowCell(ByVal rowHandle As Integer, ByVal fieldName As String) As RowCell
        Dim dataCol As DevExpress.XtraGrid.Columns.GridColumn = Me.Columns(fieldName)
        If dataCol Is Nothing Then
            dataCol = FindColumnByFieldCaseInsensetive(fieldName)
        End If
        Return New RowCell(Me, rowHandle, dataCol)
    End Function
    Public Function GetRowCell(ByVal rowHandle As Integer, ByRef gridColumn As DevExpress.XtraGrid.Columns.GridColumn) As RowCell
        Return New RowCell(Me, rowHandle, gridColumn)
    End Function

    ''' <summary>
    ''' Compares lowercased FieldName values and returns the first match. For example, "Amount"
    ''' finds a column whose FieldName is "amount". It returns Nothing when no column matches.
    ''' </summary>
    Private Function FindColumnByFieldCaseInsensetive(ByVal fieldName As String) As DevExpress.XtraGrid.Columns.GridColumn
        Dim dataCol As DevExpress.XtraGrid.Columns.GridColumn = Nothing
        Dim column As DevExpress.XtraGrid.Columns.GridColumn
        fieldName = fieldName.ToLower
        For Each column In Columns
            If column.FieldName.ToLower = fieldName Then
                dataCol = column
                Exit For
            End If
        Next
        Return dataCol
    End Function

    ''' <summary>
    ''' When the GridControl can take focus, it is focused first and then the view. The result of
    ''' focusing the control is returned, not the result of focusing the view.
    ''' </summary>
    Public Overrides Function Focus() As Boolean
        Dim retVal As Boolean = False
        If Me.GridControl IsNot Nothing AndAlso Me.GridControl.CanFocus Then
            retVal = Me.GridControl.Focus
            MyBase.Focus()
        Else
            retVal = MyBase.Focus()
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Closes the editor before moving, so the current value is committed. When the next column
    ''' wraps to a new row, a pending new-item row is updated first, so MoveNext leaves a saved row.
    ''' The editor is reopened only if it was open on entry.
    ''' </summary>
    Public Sub MoveNextColumn()
        Dim editorActive As Boolean = Me.EditActive

        Dim isNextRow As Boolean = False
        MyBase.CloseEditor()
        Dim newColumn As DevExpress.XtraGrid.Columns.GridColumn = getNextColumn(Me.FocusedColumn, isNextRow)
        If newColumn IsNot Nothing Then
            If isNextRow Then
                If Me.IsNewItemRow(MyBase.FocusedRowHandle) Then MyBase.UpdateCurrentRowCore()
                Me.MoveNext()
                Me.FocusedColumn = newColumn
            Else
                Me.FocusedColumn = newColumn
            End If
        End If

        If editorActive Then Me.ShowEditor()

    End Sub

    ''' <summary>
    ''' Walks the visible columns to the right and skips any with AllowFocus off. isNextRow must be
    ''' False on entry. Example: with visible A, B (not focusable) and C, starting from A gives C
    ''' with isNextRow False. Starting from C wraps to A with isNextRow True. If no visible column
    ''' is focusable, the second pass reaches the end with isNextRow True and returns Nothing.
    ''' </summary>
    Private Function getNextColumn(ByVal currentColumn As DevExpress.XtraGrid.Columns.GridColumn, ByRef isNextRow As Boolean) As DevExpress.XtraGrid.Columns.GridColumn
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = Nothing

        If currentColumn.VisibleIndex < MyBase.VisibleColumns.Count - 1 Then
            isNextRow = False
            If MyBase.VisibleColumns(currentColumn.VisibleIndex + 1).OptionsColumn.AllowFocus Then
                column = MyBase.VisibleColumns(currentColumn.VisibleIndex + 1)
            Else
                column = getNextColumn(MyBase.VisibleColumns(currentColumn.VisibleIndex + 1), isNextRow)
            End If
        ElseIf Not isNextRow Then
            isNextRow = True
            If MyBase.VisibleColumns(0).OptionsColumn.AllowFocus Then
                column = MyBase.VisibleColumns(0)
            Else
                column = getNextColumn(MyBase.VisibleColumns(0), isNextRow)
            End If
        Else
            column = Nothing
        End If

        Return column
    End Function

    ''' <summary>
    ''' Leaving the row is blocked only after a cancelled ValidateRow. In that case
    ''' BeforeRowColChange is asked once more, and its answer decides both this move and the stored
    ''' cancel flag.
    ''' </summary>
    Private Sub GridViewMappedC1_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) _
    Handles Me.BeforeLeaveRow
        m_EventActive = True
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_BeforeLeaveRow : m_EventActive = True "))
        If m_CancelRowChange Then
            Dim objArgs As C1_CancelEventArgs = New C1_CancelEventArgs
            objArgs.Cancel = False
            objArgs.CurrentRowHandle = e.RowHandle
            objArgs.PreviousRowHandle = -1
            objArgs.CurrentColumn = Me.FocusedColumn
            RaiseBeforeRowChange(Me, objArgs)
            m_CancelRowChange = objArgs.Cancel
        End If
        e.Allow = Not m_CancelRowChange
    End Sub

    ''' <summary>
    ''' The stored column is cleared before focus moves, so the column change it causes does not
    ''' reapply it.
    ''' </summary>
    Private Sub GridViewMappedC1_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles MyBase.CellValueChanged
        If m_SetFocusedColumn IsNot Nothing Then
            Dim tcol As DevExpress.XtraGrid.Columns.GridColumn

            tcol = m_SetFocusedColumn
            m_SetFocusedColumn = Nothing

            Me.FocusedColumn = tcol
        End If

        m_DataChanged = True
    End Sub

    ''' <summary>
    ''' A pending new-item row is dropped when the data source changes, so it cannot be committed
    ''' into the new source.
    ''' </summary>
    Private Sub GridViewMappedC1_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DataSourceChanged
        If Me.IsNewItemRow(MyBase.FocusedRowHandle) Then
            Me.CancelUpdateCurrentRow()
        End If
    End Sub

    ''' <summary>
    ''' Skipped while the view is moving focus itself.
    ''' </summary>
    Private Sub GridViewMappedC1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) _
        Handles Me.FocusedColumnChanged
        If m_AllowRowColChangeEvents Then
            Dim raiseArgs As C1_RowColChangeEventArgs

            m_EventActive = True
            Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_CellValueChanged : m_EventActive = True "))

            Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_FocusedColumnChanged : RaiseBeforeColChange "))
            Dim objArgs As C1_CancelEventArgs = New C1_CancelEventArgs
            objArgs.Cancel = False
            objArgs.CurrentColumn = e.PrevFocusedColumn
            objArgs.CurrentRowHandle = MyBase.FocusedRowHandle
            objArgs.PreviousRowHandle = 0
            ' On cancel, events are switched off and the flag is disarmed while focus is put back
            ' on the previous column. The flag is then re-armed, so the next attempt asks again.
            If RaiseBeforeColChange(Me, objArgs) AndAlso objArgs.Cancel Then
                m_RaiseBeforeColChange = False
                m_AllowRowColChangeEvents = False
                Me.FocusedColumn = e.PrevFocusedColumn
                m_RaiseBeforeColChange = True
                m_AllowRowColChangeEvents = True
            End If

            ' This path also runs when the flag was unarmed, because Cancel stays False then.
            ' LastRow -1 marks a column-only change.
            If Not objArgs.Cancel Then
                raiseArgs = New C1_RowColChangeEventArgs
                raiseArgs.ChangeType = C1_RowColChangeEventArgs.C1_ColumnOrRowChange.ColumnChange

                raiseArgs.LastCol = e.PrevFocusedColumn
                raiseArgs.LastRow = -1

                If Not Prinevia.EasyCore.WinForms.GlobalFunctions.IsDesignMode() Then
                    RaiseEvent RowColChange(Me, raiseArgs)
                    ' Handlers receive the lock settings and the current add mode, and can update
                    ' m_EnterKeyColumnLock through the ByRef argument.
                    RaiseEvent CheckColumnLock(Me, Me.LockColumns, Me.AddNewMode, m_EnterKeyColumnLock)
                End If

                m_RaiseBeforeColChange = True
            End If

            ' A deferred focus request is applied with events switched off, so it raises no second
            ' RowColChange. The before-column flag is armed for the next user move.
            If m_WantedColumnFocus IsNot Nothing AndAlso m_WantedColumnFocus IsNot e.FocusedColumn Then
                Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "Setting Wanted Column"))
                m_AllowRowColChangeEvents = False
                Me.FocusedColumn = m_WantedColumnFocus
                m_RaiseBeforeColChange = True

                m_AllowRowColChangeEvents = True
            End If

            ResetWantedFocus()

        End If
    End Sub

    Private Sub GridViewMappedC1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles MyBase.FocusedRowChanged
        Dim objArgs As C1_CancelEventArgs
        Dim raiseArgs As C1_RowColChangeEventArgs

        ' Skipped while the view itself restores a previous row.
        If m_AllowRowColChangeEvents Then
            m_EventActive = True
            Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_FocusedRowChanged : m_EventActive = True "))
            Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_FocusedRowChanged : RaiseBeforeRowChange " & m_RaiseBeforeRowChange.ToString))

            ' Any row move ends the pending new-row state and clears a cancelled ValidateRow.
            ' Unsaved-change tracking also restarts after RowColChange is raised.
            m_BezigMetNieuweRegel = False
            m_CancelRowChange = False
            raiseArgs = New C1_RowColChangeEventArgs
            raiseArgs.ChangeType = C1_RowColChangeEventArgs.C1_ColumnOrRowChange.RowChange
            raiseArgs.LastCol = Nothing
            raiseArgs.LastRow = e.PrevFocusedRowHandle
            If Not Prinevia.EasyCore.WinForms.GlobalFunctions.IsDesignMode() Then
                RaiseEvent RowColChange(Me, raiseArgs)
                RaiseEvent CheckColumnLock(Me, Me.LockColumns, Me.AddNewMode, m_EnterKeyColumnLock)
            End If
            m_DataChanged = False
            ' The before-row check is made here only when the previous row has a DataRow with
            ' state Unchanged. In that case the flag is armed and the event is raised at once, and
            ' on cancel focus returns to the previous row. Otherwise the flag is armed so
            ' ValidateRow can raise it later.
            Dim prevDataRow As System.Data.DataRow = Me.GetDataRow(e.PrevFocusedRowHandle)
            If Not prevDataRow Is Nothing AndAlso prevDataRow.RowState = DataRowState.Unchanged Then
                objArgs = New C1_CancelEventArgs
                objArgs.Cancel = False
                objArgs.CurrentRowHandle = e.PrevFocusedRowHandle
                objArgs.PreviousRowHandle = -1
                objArgs.CurrentColumn = Me.FocusedColumn
                m_RaiseBeforeRowChange = True
                RaiseBeforeRowChange(Me, objArgs)
                If objArgs.Cancel Then
                    m_AllowRowColChangeEvents = False
                    MyBase.FocusedRowHandle = e.PrevFocusedRowHandle
                    m_AllowRowColChangeEvents = True
                End If
            Else
                m_RaiseBeforeRowChange = True
            End If

            ResetWantedFocus()

        End If

    End Sub

    Private Sub GridViewMappedC1_HiddenEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HiddenEditor
        m_EditorVisible = False

        m_EventActive = True
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_HiddenEditor : m_EventActive = True "))

        ' CheckColumnLock is raised after an accepted edit, or after Enter was pressed. The
        ' validation flag is reset on every hide.
        If m_EditorValidated OrElse m_EnterKeyColumnLock Then
            If Not Prinevia.EasyCore.WinForms.GlobalFunctions.IsDesignMode() Then
                RaiseEvent CheckColumnLock(Me, Me.LockColumns, Me.AddNewMode, m_EnterKeyColumnLock)
            End If
        End If
        m_EditorValidated = False

    End Sub

    Private Sub GridViewMappedC1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles MyBase.InitNewRow
        m_BezigMetNieuweRegel = True
    End Sub

    ''' <summary>
    ''' NoAction stops the grid from showing its own message or throwing for a rejected row. The
    ''' rejection itself remains.
    ''' </summary>
    Private Sub GridViewMappedC1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles Me.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridViewMappedC1_InvalidValueException(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles Me.InvalidValueException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridViewMappedC1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Only sets the lock. Nothing in this view clears it; that is left to CheckColumnLock
        ' handlers through their ByRef argument.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            m_EnterKeyColumnLock = True
        End If
    End Sub

    ''' <summary>
    ''' A committed row has no pending new row and no unsaved changes.
    ''' </summary>
    Private Sub GridViewMappedC1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles MyBase.RowUpdated
        m_BezigMetNieuweRegel = False
        m_DataChanged = False
    End Sub

    Private Sub GridViewMappedC1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.ShowingEditor
        m_EditorVisible = True

        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_ShowingEditor"))
    End Sub

    ''' <summary>
    ''' Asks BeforeRowColChange only when the row flag is armed. A cancel marks the row invalid and
    ''' sets m_CancelRowChange, so BeforeLeaveRow asks again.
    ''' </summary>
    Private Sub GridViewMappedC1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles MyBase.ValidateRow
        m_EventActive = True
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_ValidateRow : m_EventActive = True "))
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_ValidateRow : RaiseBeforeRowChange " & m_RaiseBeforeRowChange.ToString))
        Dim objArgs As C1_CancelEventArgs = New C1_CancelEventArgs
        objArgs.Cancel = False
        objArgs.CurrentRowHandle = e.RowHandle
        objArgs.PreviousRowHandle = -1
        objArgs.CurrentColumn = Me.FocusedColumn
        RaiseBeforeRowChange(Me, objArgs)
        e.Valid = Not objArgs.Cancel
        m_CancelRowChange = objArgs.Cancel
    End Sub

    ''' <summary>
    ''' The editor value is written into the cell before the event is raised, so handlers read the
    ''' new value from the row. The previous value is kept for rollback. Cancel starts as Not
    ''' e.Valid, so a value the editor already rejected enters as cancelled.
    ''' </summary>
    Private Sub GridViewMappedC1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles MyBase.ValidatingEditor
        Dim objArgs As C1_CancelEventArgs
        Dim oldFocusValue As Object

        m_EventActive = True
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_ValidatingEditor : m_EventActive = True "))
        Trace.WriteLine(String.Format("{0:HH:mm:ss} {1}", Date.Now, "GridViewMappedC1_ValidatingEditor : RaiseBeforeColChange " & m_RaiseBeforeColChange.ToString))

        objArgs = New C1_CancelEventArgs
        objArgs.Cancel = Not e.Valid
        objArgs.CurrentRowHandle = MyBase.FocusedRowHandle
        objArgs.PreviousRowHandle = -1
        objArgs.CurrentColumn = Me.FocusedColumn
        oldFocusValue = Me.FocusedValue

        'Date correction en string null 0 correctie
        If e.Value IsNot Nothing AndAlso (Me.FocusedColumn.ColumnType IsNot GetType(String) OrElse Me.FocusedColumn.ColumnType IsNot GetType(Date) OrElse e.Value.GetType IsNot GetType(String)) AndAlso e.Value.GetType Is GetType(String) Then
            ' An empty string typed into a Decimal, Integer, Long or Double column becomes 0
            ' before it is written to the cell.
            If String.IsNullOrEmpty(CStr(e.Value)) AndAlso (Me.FocusedColumn.ColumnType Is GetType(Decimal) Or Me.FocusedColumn.ColumnType Is GetType(Integer) Or Me.FocusedColumn.ColumnType Is GetType(Long) Or Me.FocusedColumn.ColumnType Is GetType(Double)) Then e.Value = 0
        End If

        SetFocusedRowCellValue(Me.FocusedColumn, e.Value)

        ' When the column flag is unarmed, no event is raised and the outcome equals the editor's
        ' own validity.
        RaiseBeforeColChange(Me, objArgs)

        e.Valid = Not objArgs.Cancel

        ' When accepted, the editor takes its value back from the cell, so a value a handler
        ' changed during the event is kept. When cancelled, the value captured before the write is
        ' put back in the cell and in the editor.
        If e.Valid Then
            e.Value = Me.FocusedValue
        Else
            SetFocusedRowCellValue(Me.FocusedColumn, oldFocusValue)
            e.Value = oldFocusValue
        End If

        m_EditorValidated = e.Valid

        ' If a handler changed CurrentColumn to another column, that column is stored, and
        ' CellValueChanged moves focus to it after the write.
        If e.Valid AndAlso objArgs.CurrentColumn IsNot Me.FocusedColumn Then
            m_SetFocusedColumn = objArgs.CurrentColumn
        End If
    End Sub
End Class
End Namespace
