''' <summary>
''' Plain data for one notice; Soort picks one of three kinds.
''' </summary>
Public Class EcMelding
    Public Enum MeldingSoort
        Info
        Waarschuwing
        Reclame
    End Enum

    Public Property Actief As Boolean
    Public Property Tijdstip As Date
    Public Property Titel As String
    Public Property Omschrijving As String
    Public Property Soort As MeldingSoort
End Class
