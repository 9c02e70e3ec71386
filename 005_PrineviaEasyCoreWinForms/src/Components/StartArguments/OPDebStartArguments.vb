' Plain settable start values with no explicit defaults, so Klantnummer starts at 0 and
' SluitMeteen at False.
Namespace Components.StartArguments
Public Class OPDebStartArguments
    Public Property Klantnummer As Integer
    Public Property SluitMeteen As Boolean
End Class
End Namespace
