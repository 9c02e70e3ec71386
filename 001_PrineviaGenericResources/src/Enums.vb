''' <summary>
''' Size choices for image lookups; Unknown matches no lookup and yields no image.
''' </summary>
Public Class Enums

    Public Enum IconSizes

        Unknown = 0
        px16x16 = 10
        px32x32 = 20
        px104x104 = 40
        px256x256 = 60
        px512x512 = 80

    End Enum

End Class
