''' <summary>
''' A named value, e.g. one answer field of an RDW transaction.
''' </summary>
<Serializable>
Public Class PropertyList
    Public Property Name As String
    Public Property Value As String

    Public Sub New()
    End Sub

    Public Sub New(name As String, value As String)
        Me.Name = name
        Me.Value = value
    End Sub

    ''' <summary>
    ''' One row per item, columns Name and Value.
    ''' </summary>
    Public Shared Function PropertyListToDataTable(list As List(Of PropertyList)) As DataTable
        Dim table As New DataTable("PropertyList")
        table.Columns.Add("Name", GetType(String))
        table.Columns.Add("Value", GetType(String))
        For Each item In list
            table.Rows.Add(item.Name, item.Value)
        Next
        Return table
    End Function
End Class
