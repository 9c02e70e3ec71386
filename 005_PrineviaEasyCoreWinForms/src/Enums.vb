''' <summary>
''' TileTypes values are spaced (0, 1, 10, 100), TileSizes counts from zero, and TileGroepen does
''' too except Overige at 255.
''' </summary>
Public Enum TileTypes
    Unknown = 0
    [Module] = 1
    Lijstlayout = 10
    SubMenu = 100
End Enum
Public Enum TileSizes
    [Default]
    Small
    Medium
    Wide
    Large
End Enum
Public Enum TileGroepen
    Geen
    Handelingen
    Opvragen
    Afdrukken
    Onderhoud
    Afdrukken_en_onderhoud
    Overzichten
    Overige = 255
End Enum
