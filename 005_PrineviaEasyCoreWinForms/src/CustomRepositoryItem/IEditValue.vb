' Contract for editors with an untyped EditValue and an EditValueChanged event.
Namespace CustomRepositoryItem
    Public Interface IEditValue
        Event EditValueChanged As EventHandler
        Property EditValue As Object
    End Interface
End Namespace
