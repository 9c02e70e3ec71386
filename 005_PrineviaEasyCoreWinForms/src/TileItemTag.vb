''' <summary>
''' Data kept in a tile item's Tag: its type, module name, values and tooltip.
''' </summary>
Public Class TileItemTag
    Public Property Type As TileTypes = TileTypes.Unknown
    Public Property ModuleName As String = ""
    Public Property Value As Object = Nothing
    Public Property ExtraValue As String = ""
    Public Property ToolTip As String = ""
End Class
