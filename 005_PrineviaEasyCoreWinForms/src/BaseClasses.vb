' Declares contracts for search windows. One raises a cell-click event carrying the column's data
' field and that row's DataRow, and exposes its header, columns and selected row, with StartZoeken
' optionally searching at once. The other shows a modal dialog with search options and returns a
' result or ID in a caller-chosen type.
Imports DevExpress.XtraGrid.Views.Base

Public Interface ISearchWindow
    Inherits IDisposable

    Event _CellClick(ByVal sender As Object, ByVal dataField As String, ByVal data As DataRow)

    ReadOnly Property Header As SearchHeader

    ReadOnly Property SearchColumns As SearchColumnCollection

    Function StartZoeken(Optional meteenZoeken As Boolean = False) As Boolean

    ReadOnly Property SelectedRow As DataRow

End Interface

Public Interface IFrmZoekScherm
    Function ShowDialog(Optional ByVal zoekString As String = "",
                        Optional ByVal directZoeken As Boolean = False,
                        Optional ByVal setGridFocus As Boolean = False,
                        Optional ByVal windowSizeMode As Enums.WindowSizeMode = Enums.WindowSizeMode.Normal) As DialogResult
    Function GetResultaat(Of itemType)() As itemType
    Function GetResultaatID(Of itemType)() As itemType
End Interface
