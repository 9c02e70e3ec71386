' Default is an alias of Normal (0), and VariableSize is 2 even though it is declared after
' Maximized (255).
Namespace Enums
    Public Enum WindowSizeMode
        Normal = 0
        Large = 1
        Maximized = 255
        [Default] = Normal
        VariableSize = 2
    End Enum
End Namespace
