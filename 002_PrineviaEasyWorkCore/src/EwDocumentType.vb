''' <summary>
''' Enumerates document kinds; only one value is declared, so its underlying value is 0.
''' </summary>
Public Enum EwDocumentType
    PrintingSystemDocument

End Enum
