''' <summary>
''' Postal address with an Integer streetNumber; streetNumberSuffix starts as Nothing.
''' </summary>
Public Class ROB_Address

  Public Property street As String
  Public Property streetNumber As Integer
  Public Property streetNumberSuffix As String = Nothing
  Public Property postalCode As String
  Public Property city As String

End Class
