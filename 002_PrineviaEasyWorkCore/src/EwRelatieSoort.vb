''' <summary>
''' Relation kinds with explicit values; Onbekend is 0, so a defaulted variable of this type holds
''' Onbekend.
''' </summary>
Public Enum EwRelatieSoort
    Onbekend = 0
    Klant = 1
    Leverancier = 2
End Enum
