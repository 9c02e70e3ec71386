' Carries a list of customer numbers, which stays Nothing until a caller assigns one.
Namespace Classes
Public Class StartIncassoData
    Public Property Klantnummers As List(Of Integer)
End Class
End Namespace
