''' <summary>
''' Plain data classes describe the payloads exchanged with an external service: an invoice-creation
''' request and its returned id, a company name-and-address record, a generic result wrapper, and a
''' service-add request. The invoice request nests a sender with payment details, a receiver,
''' per-rate VAT lines and overall totals. The add request nests remarks, vehicle identification, an
''' appointment with contact details, and a list of components. The result wrapper is the only type
''' with logic: it reports success by checking its own three fields.
''' </summary>
Public Class ROB_ServiceCreateInvoiceRequest
    Property invoiceNumber As String
    Property invoiceDate As String
    Property invoiceType As String
    Property currencyType As String
    Property identitySender As cIdentitysender

    Property identityReceiver As ROB_Identityreceiver
    ''' <summary>
    ''' The list starts as Nothing, so callers must assign one before adding VAT lines.
    ''' </summary>
    Property vatLines As List(Of cVatline)
    Property total As cTotal

    Public Class cIdentitysender
        Property robNumber As Int32
        Property name As String
        Property address As ROB_Address
        Property paymentIdentity As cPaymentidentity
    End Class


    Public Class cPaymentidentity
        Property iban As String
        Property bic As String
        Property chamberOfCommerceNumber As String
        Property vatNumber As String
    End Class

    Public Class cTotal
        Property vat As Double
        Property excludingVat As Double
        Property includingVat As Double
    End Class

    Public Class cVatline
        Property vatPercentage As Single
        Property priceWithoutVat As Double
        Property priceWithVat As Double
    End Class

End Class


Public Class ROB_ServiceCreateInvoiceRequest_Result
    Property id As Int32
End Class


Public Class ROB_NAW
    Property Bedrijfsnaam As String
    Property Straat As String
    Property Huisnummer As Int32
    ''' <summary>
    ''' Defaults to Nothing, so a house number without a suffix needs no assignment.
    ''' </summary>
    Property HuisnummerApendix As String = Nothing
    Property Postcode As String
    Property Woonplaats As String
End Class

''' <summary>
''' Wraps a call's outcome so that callers can test IsOK before reading Data.
''' </summary>
Public Class ROB_Result(Of T)
    Implements ROB_ResultInterface(Of T)

    Public ReadOnly Property IsOK As Boolean Implements ROB_ResultInterface(Of T).IsOK
        Get
            ' Success needs all three checks to pass. For example, if Data is set but ErrorMessage
            ' is "timeout", or ROB_ErrorResponse is assigned, the result is False.
            Return Data IsNot Nothing AndAlso String.IsNullOrEmpty(ErrorMessage) AndAlso ROB_ErrorResponse Is Nothing
        End Get
    End Property
    Public Property ErrorMessage As String Implements ROB_ResultInterface(Of T).ErrorMessage
    Public Property Data As T Implements ROB_ResultInterface(Of T).Data
    Property ROB_ErrorResponse As ROB_ErrorResponse = Nothing

End Class
Public Class ROB_ServiceAddRequest
    Property status As String
    Property remarks As cRemarks
    Property supplierId As Int32
    Property vehicle As cVehicle
    Property appointment As cAppointment
    ''' <summary>
    ''' This is nullable and can be left unset, whereas the appointment's own
    ''' estimatedDurationInDays is a plain Int32 that reads 0 when unset.
    ''' </summary>
    Property estimatedDurationInDays As Int32?

    ''' <summary>
    ''' The list starts as Nothing, so a list must be assigned before components are added.
    ''' </summary>
    Property Components As List(Of cComponent)


    Public Class cRemarks
        Property supplier As String
    End Class

    Public Class cVehicle
        Property LicensePlate As String
        Property PartialVin As String
    End Class

    Public Class cAppointment
        Property workshopDate As DateTime
        Property workOrderNumber As String
        Property contact As Contact
        Property estimatedDurationInDays As Int32
    End Class

    Public Class Contact
        Property name As String
        Property phone As String
    End Class

    ''' <summary>
    ''' Rob, Operation and Reason are each wrappers holding a single Code string.
    ''' </summary>
    Public Class cComponent
        Public Property Id As String
        Public Property Rob As Rob
        Public Property Operation As Operation
        Public Property Reason As Reason
        Public Property Value As String
    End Class

    Public Class Rob
        Public Property Code As String
    End Class

    Public Class Operation
        Public Property Code As String
    End Class

    Public Class Reason
        Public Property Code As String
    End Class

End Class
