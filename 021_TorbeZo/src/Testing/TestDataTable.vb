' Builds a fixed, serializable in-memory DataTable with an Int32 ItemID column and a String
' Description column, filled with seven fruit rows numbered 1 to 7, for tests that need table data
' without a database.
Namespace Testing
<Serializable()> _
Public Class TestDataTable
    Inherits DataTable
    Public Sub New()
        MyBase.New()
        'Build up the model:
        Me.Columns.Add("ItemID", Type.GetType("System.Int32"))
        Me.Columns.Add("Description", Type.GetType("System.String"))

        Dim dr As DataRow
        ' Each row comes from NewRow so that it matches the column schema, and it becomes part of
        ' the table only after Rows.Add.
        dr = Me.NewRow
        dr("ItemID") = 1
        dr("Description") = "Apple"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 2
        dr("Description") = "Orange"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 3
        dr("Description") = "Peach"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 4
        dr("Description") = "Banana"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 5
        dr("Description") = "Ananas"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 6
        dr("Description") = "Strawberry"
        Me.Rows.Add(dr)

        dr = Me.NewRow
        dr("ItemID") = 7
        dr("Description") = "Kiwi"
        Me.Rows.Add(dr)

    End Sub

End Class
End Namespace
