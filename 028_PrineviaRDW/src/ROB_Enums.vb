''' <summary>
''' Status enums for invoices and service requests, each with Unknown as a fallback; Invoiceable and
''' NotInvoiceable share values with ReadyForInvoicing and NotReadyForInvoicing.
''' </summary>
Public Class ROB_Enums
  Public Enum eInvoiceStatusus
    ReadyForInvoicing
    NotReadyForInvoicing
    Invoiced
    WillNotBeInvoiced
    WillNotBeInvoicedForWarrantyOrLeniencyReasons
    Unknown
    Rejected
    Submitted
    Invoiceable = ReadyForInvoicing
    NotInvoiceable = NotReadyForInvoicing
  End Enum

  Public Enum eServiceRequestStatusus
    Draft
    Modified
    ApprovalRequested
    Approved
    ProvisionallyApproved
    Denied
    Unknown ' Catch-all voor het geval ROB nog iets anders toevoegt
  End Enum
End Class
