''' <summary>
''' Address holder offering both a street, number and postcode form and three free address lines.
''' </summary>
Public Class RDW_Adres
    Public Property Straat As String
    Public Property Huisnummer As String
    Public Property HuisnummerToevoeging As String
    Public Property Postcode As String
    Public Property Woonplaats As String
    ''' <summary>
    ''' New instances start with "NL", so only other countries need to be set.
    ''' </summary>
    Public Property Landcode As String = "NL"
    Public Property WoonwagenAanBoordVerwijzing As RDW_WoonwagenAanBoordVerwijzing = RDW_WoonwagenAanBoordVerwijzing.NVT
    ''' <summary>
    ''' Starts False and is not tied to the value above, so setting WoonwagenAanBoordVerwijzing
    ''' alone does not set it.
    ''' </summary>
    Public Property WoonwagenAanBoordVerwijzingSpecified As Boolean
    Public Property AdresRegel1 As String
    Public Property AdresRegel2 As String
    Public Property AdresRegel3 As String
End Class
