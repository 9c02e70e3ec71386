' UInteger enum with three sequential values: Licht 0, Zwaar 1, Landbouw 2.
Option Strict On
Option Explicit On

Public Enum RDW_IndicatieLichtZwaar As UInteger
    Licht
    Zwaar
    Landbouw
End Enum
