''' <summary>
''' One choice entry: an integer ID, a Tekst string and an arbitrary attached object.
''' </summary>
Public Interface IKeuzeItem
    Property ID As Integer
    Property Tekst As String
    Property Item As Object
End Interface
