' A DevExpress grid subclass that restyles every GridView it holds when it loads outside design
' mode. For each view it turns off the find panel, can shrink and bold the header font, and sets
' the colors for rows, the empty area and focus. It also applies the focused-row and indicator
' flags kept in its fields. Through ControlGroupController it joins a control group, and through
' DefaultValue and SetDefault it can rebind DataSource to a stored object. On focus it notifies
' FunctionKeysManager and passes focus to the first GridView, and on mouse move it chooses a hand
' or default cursor by hit-testing. The flag fields are read only in the Load handler, so changes
' made after load have no effect.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' A new Grid class which uses the standard look
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
<ToolboxBitmap(GetType(DevExpress.XtraGrid.GridControl))> _
Public Class GridControl
    Inherits DevExpress.XtraGrid.GridControl
    Implements ucDefaultInterface
#Region "Private members"
    ' When set to true, the appearance of FocusedRow is applied. (In base grid this does something different)
    Private m_EnableAppearanceFocusedRow As Boolean = False
    ''' <summary>
    ''' Copied into OptionsView.ShowIndicator of each GridView on Load, so the row indicator stays
    ''' hidden unless this is set to true before then.
    ''' </summary>
    Private m_EnableIndicator As Boolean = False
    ''' <summary>
    ''' True by default, which makes Load rewrite the header fonts. When false, the header fonts are
    ''' left as the designer set them.
    ''' </summary>
    Private m_ChangeFontSizes As Boolean = True
    Private m_HighliteRow As Boolean
    Private m_HighliteCell As Boolean
    ' Last focused gridview
    Private m_FocusedGridView As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
    ' Gives actions when setting the focus
    Private m_controlGroupController As ucControlGroupController = Nothing
    ''' <summary>
    ''' Object assigned to DataSource by SetDefault. It stays Nothing until DefaultValue is set, so
    ''' calling SetDefault first sets DataSource to Nothing.
    ''' </summary>
    Private m_defaultDatasourceValue As Object = Nothing

#End Region
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Always True here. Because it is Overridable, a subclass can return another value.
    ''' </summary>
    Public Overridable ReadOnly Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property

    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Clearing or replacing the controller calls Remove on the controller held at that
            ' moment; a different non-null value calls Add on the new controller.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                    m_controlGroupController.Remove(Me)
                End If
                ' Add is called only when the new value differs from the held controller, so
                ' assigning the same controller again does not add the grid a second time.
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            ' The field is stored after Remove and Add run, so the comparisons above still see the
            ' previous controller.
            m_controlGroupController = value
        End Set
    End Property
    ''' <summary>
    ''' Set to true to change the color of the focused row according to standards
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Boolean), "false")> _
    Public Property EnableAppearanceFocusedRow As Boolean
        Get
            Return m_EnableAppearanceFocusedRow
        End Get
        Set(ByVal value As Boolean)
            m_EnableAppearanceFocusedRow = value
        End Set
    End Property

    <ParenthesizePropertyName(True)> _
    <DefaultValue(GetType(Boolean), "false")> _
    Public Property EnableIndicator As Boolean
        Get
            Return m_EnableIndicator
        End Get
        Set(ByVal value As Boolean)
            m_EnableIndicator = value
        End Set
    End Property

    <ParenthesizePropertyName(True)> _
    <DefaultValue(GetType(Boolean), "true")> _
    Public Property ChangeFontSizes As Boolean
        Get
            Return m_ChangeFontSizes
        End Get
        Set(ByVal value As Boolean)
            m_ChangeFontSizes = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the object; the grid is not rebound until SetDefault is called.
    ''' </summary>
    Public Property DefaultValue As Object Implements ucDefaultInterface.DefaultValue
        Get
            Return m_defaultDatasourceValue
        End Get
        Set(ByVal value As Object)
            m_defaultDatasourceValue = value
        End Set
    End Property
    ''' <summary>
    ''' Return the main gridview from this grid (gets the first gridview)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MainGridView As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            ' Scans Views in order and returns the first view that is a GridView, including
            ' subclasses such as EasyControls.GridView. Returns Nothing when there is none, and
            ' repeats the scan on every access.
            For Each v As BaseView In Views
                If TypeOf v Is DevExpress.XtraGrid.Views.Grid.GridView Then
                    Return CType(v, DevExpress.XtraGrid.Views.Grid.GridView)
                End If
            Next
            Return Nothing
        End Get

    End Property

    ''' <summary>
    ''' Standard overrides some appearance values
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GridControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Styling runs only at runtime, so the designer keeps the appearance values it has.
        If IsDesignMode = False Then
            GlobalFunctions.SuspendRedraw(Me)
            ' The sender is this grid, so every GridView in its Views collection is styled. Views
            ' of other kinds are skipped.
            For Each v As BaseView In CType(sender, DevExpress.XtraGrid.GridControl).Views
                If TypeOf v Is DevExpress.XtraGrid.Views.Grid.GridView Then
                    Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(v, DevExpress.XtraGrid.Views.Grid.GridView)

                    'do not allow devexpress findfilter
                    gv.OptionsFind.AllowFindPanel = False

                    If m_ChangeFontSizes Then
                        ' Worked sizes: a header at 8.25 becomes 6.75 bold, and one at 10 becomes
                        ' 8.5 bold. Any size below 8.25, such as 7, is raised to 8.25 bold.
                        If gv.Appearance.HeaderPanel.Font.Size >= 8.25 Then
                            gv.Appearance.HeaderPanel.Font = New Font(gv.Appearance.HeaderPanel.Font.FontFamily, CSng(gv.Appearance.HeaderPanel.Font.Size - 1.5), FontStyle.Bold)
                        Else
                            gv.Appearance.HeaderPanel.Font = New Font(gv.Appearance.HeaderPanel.Font.FontFamily, 8.25, FontStyle.Bold)
                        End If

                        ' Without UseFont the new header font would not be applied by the
                        ' appearance.
                        gv.Appearance.HeaderPanel.Options.UseFont = True
                    End If


                    'Set background color of rows according to standard
                    gv.Appearance.EvenRow.BackColor = Color.FromArgb(208, 230, 254)
                    ' Even rows get a vertical gradient from BackColor to BackColor2. UseBackColor
                    ' makes the view apply both colors.
                    gv.Appearance.EvenRow.BackColor2 = Color.FromArgb(246, 250, 254)
                    gv.Appearance.EvenRow.GradientMode = LinearGradientMode.Vertical
                    gv.Appearance.EvenRow.Options.UseBackColor = True

                    ' The empty area keeps its own colors only when both colors are non-empty (a
                    ' Color compared with Nothing tests for Color.Empty) and UseBackColor is set.
                    ' If any one of the three is missing, all of them are replaced with the
                    ' standard gradient.
                    If gv.Appearance.Empty.BackColor <> Nothing AndAlso gv.Appearance.Empty.BackColor2 <> Nothing AndAlso gv.Appearance.Empty.Options.UseBackColor Then
                        'do nothing when colors are already set
                    Else
                        'Set background color of empty section according to standard
                        gv.Appearance.Empty.BackColor = Color.White
                        gv.Appearance.Empty.BackColor2 = Color.FromArgb(230, 236, 242)
                        gv.Appearance.Empty.GradientMode = LinearGradientMode.Vertical
                        gv.Appearance.Empty.Options.UseBackColor = True
                    End If
                    ' The focus colors are applied on every load and override designer values. The
                    ' cell and the row get different back colors, both with black text.
                    gv.Appearance.FocusedCell.BackColor = Color.FromArgb(255, 255, 96)
                    gv.Appearance.FocusedCell.Options.UseBackColor = True
                    gv.Appearance.FocusedCell.ForeColor = Color.Black
                    gv.Appearance.FocusedCell.Options.UseForeColor = True
                    gv.Appearance.FocusedRow.BackColor = Color.FromArgb(255, 255, 192)
                    gv.Appearance.FocusedRow.Options.UseBackColor = True
                    gv.Appearance.FocusedRow.ForeColor = Color.Black
                    gv.Appearance.FocusedRow.Options.UseForeColor = True
                    ' With no focus rectangle drawn, only the colors above show which row and cell
                    ' have focus.
                    gv.FocusRectStyle = DrawFocusRectStyle.None

                    ' When the flag is false, the view's own EnableAppearanceFocusedRow and
                    ' EnableAppearanceFocusedCell settings are left unchanged. When true, the row
                    ' appearance is used and the cell appearance is switched off.
                    If m_EnableAppearanceFocusedRow Then
                        gv.OptionsSelection.EnableAppearanceFocusedRow = True
                        gv.OptionsSelection.EnableAppearanceFocusedCell = False
                    End If

                    ' Always assigned, so a false flag hides the indicator even when the designer
                    ' showed it.
                    gv.OptionsView.ShowIndicator = m_EnableIndicator
                End If
            Next
            GlobalFunctions.ResumeRedraw(Me)
        End If
    End Sub

    ''' <summary>
    ''' Find the rowhandle of the given rowobject
    ''' </summary>
    ''' <param name="gridView"></param>
    ''' <param name="rowObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FindRowHandleByObject(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal rowObject As Object) As Integer
        ' Scans data row handles 0 to DataRowCount - 1 and compares by reference, so an equal but
        ' distinct object is not found. Returns the first matching handle, or -1 when the grid has
        ' no rows or the object is absent.
        Dim handle As Integer = -1
        For i As Integer = 0 To gridView.DataRowCount - 1
            If gridView.GetRow(i) Is rowObject Then
                handle = i
                Exit For
            End If
        Next
        Return handle
    End Function

    ''' <summary>
    ''' Set the grid to its default datasource
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDefault() Implements ucDefaultInterface.SetDefault
        ' Rebinds to the object given through DefaultValue, or to Nothing if none was set.
        Me.DataSource = m_defaultDatasourceValue
    End Sub

    ''' <summary>
    ''' GotFocus handle when this Grid receives focus
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' FunctionKeysManager is notified first, then focus goes to the main view, and only then
        ' does the base method raise GotFocus.
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        If MainGridView IsNot Nothing Then
            MainGridView.Focus()
        End If
        MyBase.OnGotFocus(e)
    End Sub

    Private Sub GridControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub GridControl_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim showHand As Boolean = False
        ' GetViewAt returns the view under the pointer, which may be a detail view rather than
        ' MainGridView.
        Dim bv As BaseView = GetViewAt(e.Location)
        If bv IsNot Nothing Then
            Dim hi As BaseHitInfo = bv.CalcHitInfo(e.Location)
            ' When no view or hit info is found, the cursor is not touched and keeps its last
            ' value.
            If hi IsNot Nothing Then
                If TypeOf hi Is GridHitInfo Then
                    Dim ghi As GridHitInfo = CType(hi, GridHitInfo)
                    ' Column headers, the group panel and grouped column headers always show the
                    ' hand.
                    If ghi.InColumnPanel Then
                        showHand = True
                    End If
                    If ghi.InGroupPanel Or ghi.InGroupColumn Then
                        showHand = True
                    End If
                    If ghi.InRowCell And ghi.Column IsNot Nothing Then
                        If String.IsNullOrWhiteSpace(ghi.Column.ColumnEditName) = False Then
                            ' For edit names "ricePDF" or those starting with "rice_", the hand
                            ' shows only when the cell value is Boolean True or Integer 1. A value
                            ' of 0, False, Nothing or the string "1" keeps the default cursor.
                            If String.Equals(ghi.Column.ColumnEditName, "ricePDF") OrElse ghi.Column.ColumnEditName.StartsWith("rice_") Then
                                If TypeOf bv Is DevExpress.XtraGrid.Views.Grid.GridView Then
                                    ' The value is read from the view under the pointer, using the
                                    ' handle from the hit info.
                                    Dim cellValue As Object = CType(bv, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellValue(ghi.RowHandle, ghi.Column)
                                    If cellValue IsNot Nothing Then
                                        If TypeOf cellValue Is Boolean Then
                                            If CBool(cellValue) Then showHand = True
                                        ElseIf TypeOf cellValue Is Integer Then
                                            If CInt(cellValue) = 1 Then showHand = True
                                        End If

                                    End If

                                End If
                            End If
                        End If
                        ' These two edit names show the hand whatever the cell value is.
                        If String.Equals(ghi.Column.ColumnEditName, "riceDocumenten") OrElse String.Equals(ghi.Column.ColumnEditName, "riceDoc") Then
                            showHand = True
                        End If
                    End If
                End If
                ' Set on every mouse move, so the cursor returns to default as soon as the pointer
                ' leaves a qualifying area.
                If showHand Then
                    Me.Cursor = Cursors.Hand
                Else
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

End Class
End Namespace
