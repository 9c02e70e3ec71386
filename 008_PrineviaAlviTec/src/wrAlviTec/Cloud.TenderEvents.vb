' Declares the completion events that a SOAP HTTP client proxy class exposes for tender-related
' remote operations, so callers can attach one handler per operation. Each event has its own
' handler delegate type, which lets each operation pass back its own result shape. The events form
' four groups: whole tenders, tender parts, tender labour and work orders. A Public Event
' declaration raises nothing by itself, so a subscribed handler runs only when other code in the
' class raises that event.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Event GetTendersWithStatusWithPagingCompleted As GetTendersWithStatusWithPagingCompletedEventHandler
        
        Public Event GetTenderCompleted As GetTenderCompletedEventHandler
        
        Public Event DeleteTenderCompleted As DeleteTenderCompletedEventHandler
        
        Public Event UpdateTenderCompleted As UpdateTenderCompletedEventHandler
        
        ''' <summary>
        ''' The parts events match the labour events below one for one: count, list, single item,
        ''' create, delete one, delete a collection, update a collection and update one. An
        ''' operation added to one set has no counterpart in the other unless it is added there too.
        ''' </summary>
        Public Event GetTenderPartsCountCompleted As GetTenderPartsCountCompletedEventHandler
        
        Public Event GetTenderPartsCompleted As GetTenderPartsCompletedEventHandler
        
        Public Event GetTenderPartItemCompleted As GetTenderPartItemCompletedEventHandler
        
        Public Event CreateTenderPartCompleted As CreateTenderPartCompletedEventHandler
        
        Public Event DeleteTenderPartCompleted As DeleteTenderPartCompletedEventHandler
        
        Public Event DeleteTenderPartCollectionCompleted As DeleteTenderPartCollectionCompletedEventHandler
        
        Public Event UpdateTenderPartCollectionCompleted As UpdateTenderPartCollectionCompletedEventHandler
        
        Public Event UpdateTenderPartCompleted As UpdateTenderPartCompletedEventHandler
        
        Public Event GetTenderLabourCountCompleted As GetTenderLabourCountCompletedEventHandler
        
        Public Event GetTenderLabourCompleted As GetTenderLabourCompletedEventHandler
        
        Public Event GetTenderLabourItemCompleted As GetTenderLabourItemCompletedEventHandler
        
        Public Event CreateTenderLabourCompleted As CreateTenderLabourCompletedEventHandler
        
        Public Event DeleteTenderLabourCompleted As DeleteTenderLabourCompletedEventHandler
        
        Public Event DeleteTenderLabourCollectionCompleted As DeleteTenderLabourCollectionCompletedEventHandler
        
        Public Event UpdateTenderLabourCollectionCompleted As UpdateTenderLabourCollectionCompletedEventHandler
        
        Public Event UpdateTenderLabourCompleted As UpdateTenderLabourCompletedEventHandler
        
        ''' <summary>
        ''' The two work-order creation variants have separate events, so a handler subscribed to
        ''' one is not called when the other completes.
        ''' </summary>
        Public Event CreateWorkOrderCompleted As CreateWorkOrderCompletedEventHandler
        
        Public Event CreateWorkOrderWithTimestampCompleted As CreateWorkOrderWithTimestampCompletedEventHandler
        
    End Class
    
End Namespace
