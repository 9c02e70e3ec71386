' Two currency code enums with identical members: G is 0 and E is 1.
Option Strict On
Option Explicit On

Public Enum ROB_ValutaCode
    G
    E
End Enum
Public Enum ROB_ValutaCodeType
    G
    E
End Enum
