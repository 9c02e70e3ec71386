' Extends the DevExpress grid view so that rows which are ViewModel objects control how each cell
' behaves. Whenever the focused row or column changes, LockColumns recomputes which columns can
' take focus from each field's AllowFocus attribute. The ShowingEditor and ShownEditor handlers
' read IsEnabled and MaxLength to block editing or limit a text editor. ValidateRow hands
' validation to ViewModel.Validate and turns a ViewModelValidationException into a column error
' plus a row error. GetViewModel returns Nothing for rows of any other type, and each handler then
' exits or skips its work.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports Prinevia.Common.ViewModel
Imports Prinevia.EasyCore

Namespace EasyControls
<ToolboxItem(True)> _
<ToolboxBitmap(GetType(DevExpress.XtraGrid.Views.Grid.GridView))> _
Public Class GridViewModel
    Inherits DevExpress.XtraGrid.Views.Grid.GridView

#Region " Private Constants and Properties "

#End Region

#Region " Public Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Public Properties "

#End Region

#Region " Public Events "

#End Region

#Region " Public Methods "

#End Region

#Region " Private Methods "

    Private Sub GridViewModel_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles Me.CustomColumnDisplayText

    End Sub


    Private Sub GridViewModel_DataSourceChanged(sender As Object, e As System.EventArgs) Handles Me.DataSourceChanged

    End Sub

    Private Sub GridViewModel_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles Me.FocusedColumnChanged
        ' Column focus is recomputed on both column and row changes, so AllowFocus always reflects
        ' the attributes of the row now focused.
        LockColumns(Me.GetFocusedRow())
    End Sub

    Private Sub GridViewModel_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles Me.FocusedRowChanged
        LockColumns(Me.GetFocusedRow())
    End Sub

    Private Sub GridViewModel_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles Me.InvalidRowException
        ' NoAction stops the grid from showing its own error for the invalid row. The editor is
        ' reopened so the user can correct the value in place.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
        Me.ShowEditor()
    End Sub

    Private Sub GridViewModel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub GridViewModel_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.ShowingEditor
        ' Opening the editor is cancelled only when the field carries an IsEnabled attribute that
        ' is False. Fields without the attribute stay editable.
        Dim viewModel As ViewModel = Me.GetFocusedViewModel()
        If viewModel Is Nothing Then Exit Sub

        Dim fieldName As String = Me.FocusedColumn.FieldName

        If viewModel.HasAttribute(fieldName, ViewModelAttributes.IsEnabled) Then

            Dim isEnabled As Boolean = viewModel.GetAttribute(Of Boolean)(fieldName, ViewModelAttributes.IsEnabled)

            e.Cancel = Not isEnabled

        End If

    End Sub

    Private Sub GridViewModel_ShownEditor(sender As Object, e As System.EventArgs) Handles Me.ShownEditor
        ' Applies per-field limits to an editor that is already open. Non-text editors are
        ' skipped. When an attribute is absent, the editor keeps its existing ReadOnly or
        ' MaxLength.
        Dim textEdit As DevExpress.XtraEditors.TextEdit = Me.GetActiveTextEditor()

        Dim viewModel As ViewModel = Me.GetFocusedViewModel()
        If viewModel Is Nothing Then Exit Sub
        If textEdit Is Nothing Then Exit Sub

        Dim fieldName As String = Me.FocusedColumn.FieldName

        If viewModel.HasAttribute(fieldName, ViewModelAttributes.IsEnabled) Then
            Dim isEnabled As Boolean = viewModel.GetAttribute(Of Boolean)(fieldName, ViewModelAttributes.IsEnabled)
            textEdit.Properties.ReadOnly = Not isEnabled
        End If

        If viewModel.HasAttribute(fieldName, ViewModelAttributes.MaxLength) Then
            Dim maxLength As Integer = viewModel.GetAttribute(Of Integer)(fieldName, ViewModelAttributes.MaxLength)
            textEdit.Properties.MaxLength = maxLength
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing when no editor is active or the active editor is not a TextEdit, because
    ''' TypeOf on Nothing is False.
    ''' </summary>
    Private Function GetActiveTextEditor() As DevExpress.XtraEditors.TextEdit
        Dim baseEditor As DevExpress.XtraEditors.BaseEdit = Me.ActiveEditor

        If TypeOf (baseEditor) Is DevExpress.XtraEditors.TextEdit Then
            Return CType(baseEditor, DevExpress.XtraEditors.TextEdit)
        Else
            Return Nothing
        End If
    End Function

    Private Function GetFocusedViewModel() As ViewModel
        Return GetViewModel(Me.GetFocusedRow())
    End Function

    ''' <summary>
    ''' A Nothing row also yields Nothing, because TypeOf on Nothing is False.
    ''' </summary>
    Private Function GetViewModel(row As Object) As ViewModel
        If TypeOf (row) Is ViewModel Then
            Return CType(row, ViewModel)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Sets AllowFocus on every column. A column whose field has no AllowFocus attribute defaults
    ''' to True. For example, a field with AllowFocus False is skipped by keyboard navigation for
    ''' that row. When the row is not a ViewModel, columns keep whatever settings the previous call
    ''' left.
    ''' </summary>
    Private Sub LockColumns(row As Object)

        Dim viewModel As ViewModel = GetViewModel(row)

        If viewModel IsNot Nothing Then
            For Each column As GridColumn In Me.Columns

                Dim fieldName As String = column.FieldName

                Dim allowFocus As Boolean = True
                If viewModel.HasAttribute(fieldName, ViewModelAttributes.AllowFocus) Then
                    allowFocus = viewModel.GetAttribute(Of Boolean)(fieldName, ViewModelAttributes.AllowFocus)
                End If
                column.OptionsColumn.AllowFocus = allowFocus

            Next
        End If
    End Sub

    Private Sub GridViewModel_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles Me.ValidateRow
        Dim viewModel As ViewModel = GetViewModel(e.Row)

        ' Old errors are cleared before anything else so they do not stay on screen after a row
        ' passes. A row that is not a ViewModel is treated as valid.
        Me.ClearColumnErrors()

        If viewModel Is Nothing Then Exit Sub

        Try
            viewModel.Validate()

        Catch ex As ViewModelValidationException

            ' Marking the row invalid keeps the focus on it and raises InvalidRowException, which
            ' is handled above.
            e.Valid = False

            ' When the exception names no property, the row is still invalid but no error text is
            ' set anywhere.
            If (Not String.IsNullOrEmpty(ex.PropertyName)) Then
                Dim column As DevExpress.XtraGrid.Columns.GridColumn = GetColumnByFieldName(ex.PropertyName)
                If (column IsNot Nothing) Then
                    Me.SetColumnError(column, ex.Message)
                End If

                ' Show the error in the row-info (exclamation point).
                Me.SetColumnError(Nothing, ex.Message)
            End If

        End Try
    End Sub

    Private Sub GridViewModel_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles Me.ValidatingEditor

    End Sub

    Private Function GetColumnByFieldName(fieldName As String) As GridColumn
        ' Returns the first column bound to the field, or Nothing when no column uses that field
        ' name.
        Return Me.Columns.Where(Function(col) col.FieldName = fieldName).FirstOrDefault()
    End Function

#End Region

#Region " Protected Methods "

#End Region


End Class
End Namespace
