''' <summary>
''' Holds an invoice template: receiver, currency and invoice type, the total amount to invoice, and
''' a list of amounts already invoiced, split by VAT percentage.
''' </summary>
Public Class ROB_ServiceInvoiceTemplate_Result
    Public Property invoiceType As String
    Public Property currencyType As String
    Public Property identityReceiver As ROB_Identityreceiver
    Public Property totalAmountToInvoice As Single

    Public Property totalAmountInvoiced As List(Of cTotalamountinvoiced)

    Public Class cTotalamountinvoiced
        Public Property vatPercentage As Single
        Public Property priceWithoutVat As Single

    End Class
End Class
