' Collects supplier identifiers, NAW data, VAT lines and invoice totals for creating an invoice;
' each VAT line holds a total, a base amount and a percentage.
Imports System

Public Class ROB_ServiceCreateInvoiceData

  Public Property RequestId As String
  Public Property KvkNummerLeverancier As String
  Public Property BTWNummerLeverancier As String
  Public Property IBANLeverancier As String
  Public Property BICLeverancier As String
  Public Property ContactpersoonLeverancier As String
  Public Property TelefoonnummerLeverancier As String
  ''' <summary>
  ''' Both collections are created with the object, so a fresh instance never has Nothing here. The
  ''' totals below are set on their own and nothing here sums them from BTWRegels.
  ''' </summary>
  Public Property NAWGegevens As New ROB_NAW
  Public Property BTWRegels As New List(Of cBTW)
  Public Property Factuurdatum As Date
  Public Property Factuurnummer As String
  Public Property LeveranciersROBNummer As String
  Public Property TotaalBedragBTW As Decimal
  Public Property TotaalBedragFactuurExBTW As Decimal
  Public Property TotaalBedragFactuurInBTW As Decimal

  Public Class cBTW
    Public Property TotaalBedrag As Decimal
    Public Property Grondslag As Decimal
    Public Property Percentage As Decimal
  End Class

End Class
