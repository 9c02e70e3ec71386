' Extends the DevExpress GridView with shortcuts to the focused row. It adds default indexed
' properties by field name or column, the integer properties Col and Row, and a RowCell helper
' that holds a view, a row handle and a column, built by the FocusedRowCell overloads.
' getNextColumn walks the visible columns to find the next one that allows focus, wrapping once to
' the first column. Two overrides enable auto row height and master-detail whenever pixel
' scrolling is on. In design mode, Col and Row return 0 and ignore writes.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace EasyControls
''' <summary>
''' GridView that handles only smooth scrolling logic
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
<ToolboxBitmap(GetType(DevExpress.XtraGrid.Views.Grid.GridView))> _
Public Class GridView
    Inherits DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub New()
    End Sub

    ''' <summary>
    ''' o.m. Added overload for direct cell access
    ''' </summary>
    ''' <param name="fieldName"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public Property FocusedRowCellValue(ByVal fieldName As String) As Object
        Get
            ' This is the default property, so gv("Field") reads the cell in the focused row and
            ' an assignment writes to it.
            Return GetFocusedRowCellValue(fieldName)
        End Get
        Set(ByVal value As Object)
            SetFocusedRowCellValue(fieldName, value)
        End Set
    End Property

    Default Public Property FocusedRowCellValue(ByVal gridColumn As GridColumn) As Object
        Get
            Return GetFocusedRowCellValue(gridColumn)
        End Get
        Set(ByVal value As Object)
            SetFocusedRowCellValue(gridColumn, value)
        End Set
    End Property

    ''' <summary>
    ''' Added column-property
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Col As Integer
        Get
            If DesignMode = True Then Return 0
            ' Index in Columns, not in visible order. It is -1 when FocusedColumn is not found in
            ' Columns.
            Return Columns.IndexOf(FocusedColumn)
        End Get
        Set(ByVal value As Integer)
            If DesignMode = True Then Return
            ' Values out of range, such as -1 or Columns.Count, are ignored without error. An
            ' index in range focuses that column even if it is hidden.
            If value >= 0 AndAlso value <= Columns.Count - 1 Then
                FocusedColumn = Columns(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Added row-property
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Row As Integer
        Get
            If DesignMode = True Then Return 0
            ' Returns the row handle rather than a visible position, so group rows give negative
            ' values.
            Return FocusedRowHandle
        End Get
        Set(ByVal aRowHandle As Integer)
            If DesignMode = True Then Return
            FocusedRowHandle = aRowHandle
        End Set
    End Property
    Public Sub Update()
        ' Commits pending edits of the focused row through UpdateCurrentRow.
        UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' get or set a cells value
    ''' </summary>
    ''' <remarks></remarks>
    Public Class RowCell
        ''' <summary>
        ''' The view, handle and column are fixed when the RowCell is created, so later focus
        ''' changes do not move it.
        ''' </summary>
        Private m_GridView As GridView
        Private m_GridColumn As GridColumn = Nothing
        Private m_RowHandle As Integer

        ''' <summary>
        ''' The ByRef arguments are only copied into fields; the caller's variables are never
        ''' reassigned.
        ''' </summary>
        Public Sub New(ByRef gridView As GridView, ByVal rowHandle As Integer, ByRef gridColumn As GridColumn)
            m_GridView = gridView
            m_RowHandle = rowHandle
            m_GridColumn = gridColumn
        End Sub

        Public Property Value() As Object
            Get
                ' Each read and write goes straight to the view, so the value always reflects the
                ' current data.
                Return m_GridView.GetRowCellValue(m_RowHandle, m_GridColumn)
            End Get
            Set(ByVal value As Object)
                m_GridView.SetRowCellValue(m_RowHandle, m_GridColumn, value)
            End Set
        End Property

        Public Sub Refresh()
            m_GridView.RefreshRowCell(m_RowHandle, m_GridColumn)
        End Sub
    End Class

    ''' <summary>
    ''' use this to easy access the value of the focused row / gridcolumn
    ''' Pass the fieldname, the column index or the gridcolumn
    ''' Example1: 
    '''     focusedRowCell(myBoundFieldName).value = "10"
    ''' Example2: 
    '''     focusedRowCell(2).value = .tag
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FocusedRowCell(ByVal index As Integer) As RowCell
        ' The index is a position in Columns, not in the visible order.
        Return New GridView.RowCell(Me, FocusedRowHandle, Me.Columns(index))
    End Function

    Public Function FocusedRowCell(ByVal fieldName As String) As RowCell
        Return New GridView.RowCell(Me, FocusedRowHandle, Me.Columns(fieldName))
    End Function

    Public Function FocusedRowCell(ByRef gridColumn As GridColumn) As RowCell
        Return New GridView.RowCell(Me, FocusedRowHandle, gridColumn)
    End Function

    ''' <summary>
    ''' Pass isNextRow as False. It comes back True when the search wrapped past the last visible
    ''' column, meaning the result is in the next row.
    ''' </summary>
    Public Function getNextColumn(ByVal currentColumn As GridColumn, ByRef isNextRow As Boolean) As GridColumn

        Dim nextColumn As GridColumn = Nothing

        ' Example with visible columns A, B and C where B cannot take focus: from A the result is
        ' C, and from C the result is A with isNextRow set to True.
        If currentColumn.VisibleIndex < Me.VisibleColumns.Count - 1 Then
            If Me.VisibleColumns(currentColumn.VisibleIndex + 1).OptionsColumn.AllowFocus Then
                nextColumn = Me.VisibleColumns(currentColumn.VisibleIndex + 1)
            Else
                nextColumn = getNextColumn(Me.VisibleColumns(currentColumn.VisibleIndex + 1), isNextRow)
            End If
        Else
            ' A second wrap returns Nothing, so when no visible column allows focus the recursion
            ' stops instead of looping forever.
            If isNextRow = False Then
                isNextRow = True
                If Me.VisibleColumns(0).OptionsColumn.AllowFocus Then
                    nextColumn = Me.VisibleColumns(0)
                Else
                    nextColumn = getNextColumn(Me.VisibleColumns(0), isNextRow)
                End If
            Else
                nextColumn = Nothing
            End If

        End If
        Return nextColumn
    End Function

    Protected Overrides ReadOnly Property IsAllowPixelScrollingAutoRowHeight() As Boolean
        Get
            ' With pixel scrolling on, auto row height is reported as allowed; otherwise the base
            ' answer is used.
            If OptionsBehavior.AllowPixelScrolling = DefaultBoolean.True Then
                Return True
            End If
            Return MyBase.IsAllowPixelScrollingAutoRowHeight
        End Get
    End Property

    Protected Overrides ReadOnly Property AllowMasterDetail() As Boolean
        Get
            ' Master-detail is reported as allowed whenever pixel scrolling is on, whatever the
            ' base class would return.
            If OptionsBehavior.AllowPixelScrolling = DefaultBoolean.True Then
                Return True
            End If
            Return MyBase.AllowMasterDetail
        End Get
    End Property
End Class
End Namespace
