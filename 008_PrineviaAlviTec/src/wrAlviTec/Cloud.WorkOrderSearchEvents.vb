' Declares completion events on a SOAP HTTP client class, one for each work-order or tender search
' operation, so callers can be told when a query finishes. Each event has its own handler delegate
' type, so a subscriber's method must match that delegate rather than a shared one. Events are
' instance members, so handlers must be attached to the same Cloud instance that issues the
' request.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Events are multicast, so every attached handler runs when the event is raised. A handler
        ''' that is never removed with RemoveHandler keeps its subscriber referenced by this client.
        ''' </summary>
        Public Event HasWorkOrdersCompleted As HasWorkOrdersCompletedEventHandler
        
        Public Event GetWorkOrdersCompleted As GetWorkOrdersCompletedEventHandler
        
        Public Event GetWorkOrdersWithStatusCompleted As GetWorkOrdersWithStatusCompletedEventHandler
        
        Public Event HasWorkOrdersWithSearchTypeCompleted As HasWorkOrdersWithSearchTypeCompletedEventHandler
        
        Public Event HasTendersWithSearchTypeCompleted As HasTendersWithSearchTypeCompletedEventHandler
        
        Public Event GetWorkOrdersWithSearchTypeCompleted As GetWorkOrdersWithSearchTypeCompletedEventHandler
        
        Public Event GetTendersWithSearchTypeCompleted As GetTendersWithSearchTypeCompletedEventHandler
        
        Public Event GetWorkOrdersWithStatusWithSearchTypeCompleted As GetWorkOrdersWithStatusWithSearchTypeCompletedEventHandler
        
        Public Event GetWorkOrdersWithSearchTypeChassisStatuscodeCompleted As GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEventHandler
        
        Public Event GetWorkOrdersWithSearchTypeLicenceStatuscodeCompleted As GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEventHandler
        
        Public Event GetTendersWithStatusWithSearchTypeCompleted As GetTendersWithStatusWithSearchTypeCompletedEventHandler
        
        ''' <summary>
        ''' Subscribing to a WithPaging event does not subscribe to its unpaged counterpart, because
        ''' each event keeps its own handler list.
        ''' </summary>
        Public Event GetTendersWithStatusWithSearchTypeWithPagingCompleted As GetTendersWithStatusWithSearchTypeWithPagingCompletedEventHandler
        
        Public Event GetTendersWithSearchTypeChassisStatuscodeCompleted As GetTendersWithSearchTypeChassisStatuscodeCompletedEventHandler
        
        Public Event GetTendersWithSearchTypeChassisStatuscodeWithPagingCompleted As GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEventHandler
        
        Public Event GetTendersWithSearchTypeLicenceStatuscodeCompleted As GetTendersWithSearchTypeLicenceStatuscodeCompletedEventHandler
        
        Public Event GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompleted As GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEventHandler
        
        ''' <summary>
        ''' This is a separate event from GetWorkOrdersCompleted, and the two names differ by one
        ''' letter, so check which one is subscribed.
        ''' </summary>
        Public Event GetWorkOrderCompleted As GetWorkOrderCompletedEventHandler
        
        ''' <summary>
        ''' Without a Custom block, VB generates the add and remove accessors, and only code inside
        ''' this class can call RaiseEvent.
        ''' </summary>
        Public Event GetWorkOrdersForCustomerCompleted As GetWorkOrdersForCustomerCompletedEventHandler
    End Class
    
End Namespace
