''' <summary>
''' Settings passed to the plate maintenance screen. Every flag defaults to False and
''' KentekenGuid defaults to Guid.Empty.
''' </summary>
Public Class EwKentekenOnderhoudArgumenten

    ''' <summary>
    ''' De Guid van het te bewerken kenteken.
    ''' </summary>
    Public Property KentekenGuid As Guid = Guid.Empty

    Public Property Kenteken As String

    Public Property StartInEditMode As Boolean = False

    Public Property CreateNewKenteken As Boolean = False

    Public Property CloseDirectly As Boolean = False

End Class
