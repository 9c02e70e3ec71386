' Invoicing amounts plus the status as text; statusEnum turns that text into eInvoiceStatusus and
' is skipped by Json.NET.
Imports Newtonsoft.Json

Imports Prinevia.RDW.ROB_Enums

Public Class ROB_Invoicing

  Public Property status As String
  Public Property totalAmountApproved As Decimal
  Public Property totalAmountToInvoice As Decimal
  Public Property totalAmountInvoiced As Decimal

  <JsonIgnore>
  Public ReadOnly Property statusEnum As eInvoiceStatusus
    Get
      Dim _status As eInvoiceStatusus
      Try
        ' Parsing is case-sensitive, so "invoiced" or Nothing throws and yields Unknown, while
        ' "Invoiceable" gives the value of ReadyForInvoicing.
        _status = CType(System.Enum.Parse(GetType(eInvoiceStatusus), status), Integer)
      Catch ex As Exception
        _status = eInvoiceStatusus.Unknown
      End Try
      Return _status
    End Get
  End Property

End Class
