' Describes display columns. Each SearchColumn holds the caption, data field, width, alignment,
' number format, visibility, focus and icon for one field. SearchColumnCollection creates the
' columns through Add, keeps them in insertion order and exposes them for enumeration.
Imports System.Drawing

Public Class SearchColumn
    Public Property Caption As String
    Public Property DataField As String
    Public Property NumberFormat As String
    Public Property Visible As Boolean
    Public Property Width As Long
    Public Property AllowFocus As Boolean
    Public Property Alignment As StringAlignment
    Public Property Icon As Image
End Class

Public Class SearchColumnCollection
    Private m_SearchColumns As List(Of SearchColumn)

    Public Sub New()
        m_SearchColumns = New List(Of SearchColumn)
    End Sub

    ''' <summary>
    ''' Same as the full overload, with no icon.
    ''' </summary>
    Public Function Add(caption As String, dataField As String, width As Long, alignment As StringAlignment, visible As Boolean, allowFocus As Boolean, numberFormat As String) As SearchColumn
        Return Add(caption, dataField, width, alignment, visible, allowFocus, numberFormat, Nothing)
    End Function

    ''' <summary>
    ''' Builds the column from the arguments, appends it, and returns it so the caller can adjust it
    ''' further. Duplicate data fields are not checked and simply add another entry.
    ''' </summary>
    Public Function Add(caption As String, dataField As String, width As Long, alignment As StringAlignment, visible As Boolean, allowFocus As Boolean, numberFormat As String, icon As Image) As SearchColumn
        Dim SearchColumn As New SearchColumn
        SearchColumn.Alignment = alignment
        SearchColumn.AllowFocus = allowFocus
        SearchColumn.Width = width
        SearchColumn.Visible = visible
        SearchColumn.NumberFormat = numberFormat
        SearchColumn.DataField = dataField
        SearchColumn.Caption = caption
        SearchColumn.Icon = icon
        m_SearchColumns.Add(SearchColumn)
        Return SearchColumn
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return m_SearchColumns.Count
        End Get
    End Property

    ''' <summary>
    ''' Index is one-based. Remove(1) drops the first added column and Remove(Count) the last, while
    ''' 0 or Count+1 raise the list's out-of-range error.
    ''' </summary>
    Public Sub Remove(Index As Integer)
        m_SearchColumns.RemoveAt(Index - 1)
    End Sub

    ''' <summary>
    ''' The public GetEnumerator lets For Each walk the columns in insertion order.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return m_SearchColumns.GetEnumerator
    End Function

End Class
