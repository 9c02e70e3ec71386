Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event UpdateWorkOrderLabourCompleted As UpdateWorkOrderLabourCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateWorkOrderLabourCollectionCompleted As UpdateWorkOrderLabourCollectionCompletedEventHandler
        
        '''<remarks/>
        Public Event ConvertTenderToWorkOrderCompleted As ConvertTenderToWorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustomersCompleted As GetCustomersCompletedEventHandler
        
        '''<remarks/>
        Public Event EditCustomerCompleted As EditCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event FindCustomersCompleted As FindCustomersCompletedEventHandler
        
        '''<remarks/>
        Public Event AddCustomerCompleted As AddCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteCustomerCompleted As DeleteCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustomerFromTenderCompleted As GetCustomerFromTenderCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustomerFromWorkOrderCompleted As GetCustomerFromWorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event AddCustomerToTenderCompleted As AddCustomerToTenderCompletedEventHandler
        
        '''<remarks/>
        Public Event AddCustomerToTenderByIdCompleted As AddCustomerToTenderByIdCompletedEventHandler
        
        '''<remarks/>
        Public Event AddCustomerToWorkOrderCompleted As AddCustomerToWorkOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event AddCustomerToWorkOrderByIdCompleted As AddCustomerToWorkOrderByIdCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCountriesCompleted As GetCountriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCompanyTypesCompleted As GetCompanyTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCompaniesCompleted As GetCompaniesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCompanyCompleted As GetCompanyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusCodesCompleted As GetStatusCodesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusCodeCompleted As GetStatusCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusCodesTranslatedCompleted As GetStatusCodesTranslatedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusCodeTranslatedCompleted As GetStatusCodeTranslatedCompletedEventHandler
        
    End Class
    
End Namespace
