' Plain settable start values: Klantnummer defaults to 0 and both flags default to False.
Namespace Components.StartArguments
Public Class KlantStartArguments
    Public Property Klantnummer As Integer = 0
    Public Property SluitMeteen As Boolean = False
    Public Property DirectNieuweKlantAanmaken As Boolean = False
End Class
End Namespace
