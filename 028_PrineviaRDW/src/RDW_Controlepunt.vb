''' <summary>
''' One control point: an article number plus the defect's action, identifier and description, all
''' held as strings.
''' </summary>
Public Class RDW_Controlepunt
    Public Property Artikelnummer As String
    Public Property GebrekActie As String
    Public Property GebrekIdentificatie As String
    Public Property GebrekOmschrijving As String
End Class
