' Holds one page of service-request summaries with a hasMore flag, and gives each summary a typed
' status derived from its status string.
Imports Prinevia.RDW.ROB_Enums
Imports Newtonsoft.Json

Public Class ROB_ServiceRequests_Result
    Public Property serviceRequests As List(Of Servicerequest)
    Public Property hasMore As Boolean

    Public Class Servicerequest
        Public Property href As String
        Public Property id As String
        Public Property lastModifiedUtc As DateTime
        Public Property lessorId As Integer
        Public Property lessorName As String
        Public Property serviceRequestNumber As Integer
        Public Property supplierId As Integer
        Public Property licensePlate As String
        Public Property workOrderNumber As String

        Public Property status As String
        Public Property invoicing As ROB_Invoicing

        ''' <summary>
        ''' Enum.Parse is case-sensitive here and throws on Nothing, empty or unknown names, so any
        ''' such status, for example "Foo", yields Unknown. JsonIgnore keeps this computed value out
        ''' of serialization.
        ''' </summary>
        <JsonIgnore>
        Public ReadOnly Property statusEnum As eServiceRequestStatusus
            Get
                Try
                    Return [Enum].Parse(GetType(eServiceRequestStatusus), status)
                Catch e As Exception
                    Return eServiceRequestStatusus.Unknown
                End Try
            End Get
        End Property

    End Class

End Class
