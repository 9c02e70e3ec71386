''' <summary>
''' Plain data for one selectable image: keys, full bitmap, thumbnail and texts.
''' </summary>
Public Class ucImageSelectorImage
    Public Property ID As Integer
    Public Property GUID As Guid
    Public Property Image As Bitmap
    Public Property Thumbnail As Image
    Public Property Caption As String
    Public Property Description As String
End Class
