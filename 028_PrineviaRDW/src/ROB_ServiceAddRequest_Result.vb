''' <summary>
''' Holds a service request result as one root object whose data property nests the request's
''' identity, status, parties, plate, remarks, appointment, component list and invoicing. The nested
''' classes carry no logic and only group fields, so a caller reaches any value by walking down from
''' data, for example data.appointment.contact.phone.
''' </summary>
Public Class ROB_ServiceAddRequest_Result
    Public Property data As cData
    Public Class cData
        Public Property id As String
        Public Property creationTimeStamp As DateTime
        Public Property status As String
        Public Property _readOnly As Boolean

        Public Property supplierId As Integer
        Public Property lessorId As Integer
        Public Property licensePlate As String

        Public Property remarks As cRemarks
        Public Property appointment As cAppointment
        ''' <summary>
        ''' components stays Nothing until something assigns it, so code that iterates it should
        ''' expect a null list as well as an empty one.
        ''' </summary>
        Public Property components As List(Of cComponent)

        Public Property invoicing As ROB_Invoicing
    End Class
    Public Class cRemarks
        Public Property supplier As String
        Public Property lessor As String
    End Class
    Public Class cAppointment
        Public Property workshopDate As Date
        Public Property workOrderNumber As String
        Public Property contact As Contact

        Public Property estimatedDurationInDays As Integer
    End Class
    Public Class Contact
        Public Property name As String
        Public Property phone As String
    End Class
    ''' <summary>
    ''' Each component pairs separate code-and-description objects for rob, operation, reason and
    ''' status with a free-text value and a Single price.
    ''' </summary>
    Public Class cComponent
        Public Property id As String
        Public Property rob As Rob
        Public Property supplierCode As String

        Public Property operation As Operation
        Public Property reason As Reason
        Public Property value As String
        Public Property price As Single
        Public Property status As Status
    End Class
    Public Class Rob
        Public Property code As String
        Public Property description As String
    End Class
    Public Class Operation
        Public Property code As String
        Public Property description As String
    End Class
    Public Class Reason
        Public Property code As String
        Public Property description As String
    End Class
    Public Class Status
        Public Property code As String
        Public Property description As String
    End Class
End Class
