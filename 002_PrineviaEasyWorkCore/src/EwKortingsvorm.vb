''' <summary>
''' Three named options with explicit values 0, 1 and 2, which stay fixed even if the members are
''' reordered.
''' </summary>
Public Enum EwKortingsvorm
    VastePrijs = 0
    Kortingspercentage = 1
    OpslagpercentageOpInkoop = 2
End Enum
