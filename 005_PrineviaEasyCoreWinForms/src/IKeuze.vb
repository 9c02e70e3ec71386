''' <summary>
''' Kies returns a Boolean, and Resultaat exposes the chosen IKeuzeItem.
''' </summary>
Public Interface IKeuze
    Function Kies() As Boolean
    ReadOnly Property Resultaat As IKeuzeItem
End Interface
