''' <summary>
''' Builds an IKeuze from a name and any number of untyped arguments.
''' </summary>
Public Interface IKeuzeFactory
    Function GetKeuze(naam As String, ParamArray argumenten() As Object) As IKeuze
End Interface
