Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event GetWorkOrdersForCustomerWithStatusCompleted As GetWorkOrdersForCustomerWithStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateWorkOrderCompleted As UpdateWorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteWorkOrderCompleted As DeleteWorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateWorkOrderStatusCompleted As UpdateWorkOrderStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderStatusCompleted As GetWorkOrderStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderHourDetailCompleted As GetWorkOrderHourDetailCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderPartsCountCompleted As GetWorkOrderPartsCountCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderPartsCompleted As GetWorkOrderPartsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderPartItemCompleted As GetWorkOrderPartItemCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateWorkOrderPartCompleted As CreateWorkOrderPartCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteWorkOrderPartCompleted As DeleteWorkOrderPartCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteWorkOrderPartCollectionCompleted As DeleteWorkOrderPartCollectionCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateWorkOrderPartCompleted As UpdateWorkOrderPartCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateWorkOrderPartCollectionCompleted As UpdateWorkOrderPartCollectionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderLabourCountCompleted As GetWorkOrderLabourCountCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderLabourCompleted As GetWorkOrderLabourCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWorkOrderLabourItemCompleted As GetWorkOrderLabourItemCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateWorkOrderLabourCompleted As CreateWorkOrderLabourCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteWorkOrderLabourCompleted As DeleteWorkOrderLabourCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteWorkOrderLabourCollectionCompleted As DeleteWorkOrderLabourCollectionCompletedEventHandler
        
    End Class
    
End Namespace
