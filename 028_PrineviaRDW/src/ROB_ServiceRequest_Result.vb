''' <summary>
''' Nested classes that mirror one service-request record: data holds its identity, status, parties,
''' licence plate, remarks, appointment, invoicing and a list of components. Each component's rob,
''' operation, reason and status are code and description pairs. Apart from components, every nested
''' object stays Nothing until a value is assigned.
''' </summary>
Public Class ROB_ServiceRequest_Result

    Property data As cData

    Class cData

        Property id As String
        Property creationTimeStamp As Date
        Property status As String
        ''' <summary>
        ''' The leading underscore is needed because ReadOnly is a reserved word in Visual Basic.
        ''' </summary>
        Property _readOnly As Boolean
        Property supplierId As Integer
        Property lessorId As Integer
        Property licensePlate As String
        Property remarks As cRemarks
        Property appointment As cAppointment
        ''' <summary>
        ''' Created empty with the object, so looping over the components never meets Nothing.
        ''' </summary>
        Property components As New List(Of Component)
        Property invoicing As cInvoicing

    End Class

    Class cRemarks

        Property supplier As String
        Property lessor As String

    End Class

    Class cAppointment

        Property workshopDate As Date
        Property workOrderNumber As String
        Property contact As Contact
        Property estimatedDurationInDays As Integer

    End Class

    Class Contact

        Property name As String
        Property phone As String

    End Class

    Class cInvoicing

        Property status As String

    End Class

    Class Component

        Property id As String
        Property rob As Rob
        Property supplierCode As String
        Property operation As Operation
        Property reason As Reason
        Property value As String
        ''' <summary>
        ''' Stored as Single, so a price with many digits loses precision.
        ''' </summary>
        Property price As Single
        Property status As Status

    End Class

    Class Rob

        Property code As String
        Property description As String

    End Class

    Class Operation

        Property code As String
        Property description As String

    End Class

    Class Reason

        Property code As String
        Property description As String

    End Class

    Class Status

        Property code As String
        Property description As String

    End Class

End Class
