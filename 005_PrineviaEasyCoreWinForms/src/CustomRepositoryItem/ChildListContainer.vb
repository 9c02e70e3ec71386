' Wraps a single column object of any type in a container that can be passed as one value.
Namespace CustomRepositoryItem
Public Class ChildListContainer
    Public Property Column As Object

    Public Sub New(columnData As Object)
        Me.Column = columnData
    End Sub
End Class

End Namespace
