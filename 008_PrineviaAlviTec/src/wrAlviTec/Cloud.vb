' Client proxy for a SOAP web service, sending each call as a SOAP message over HTTP through the
' inherited SoapHttpClientProtocol machinery; its field and event names point to tenders, work
' orders, their parts and labour lines, customers, companies and status codes. The constructor
' reads the endpoint from an application setting. The shadowed Url and UseDefaultCredentials
' properties share one flag that records whether a caller chose the credential setting, so that
' leaving a local endpoint can switch default credentials off. Per-operation callback fields and
' matching completion events pair up for the asynchronous call style.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wrAlviTec
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CloudSoap", [Namespace]:="http://www.servicevendor.example/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BasePart)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseLabour))>  _
    Partial Public Class Cloud
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation gets its own SendOrPostCallback field, a delegate type meant for posting
        ''' a completed call back through a synchronization context. Here each is only declared, so
        ''' it stays Nothing until something assigns it.
        ''' </summary>
        Private CreateTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersForCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersForCustomerWithStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithStatusWithPagingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderPartsCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderPartsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderPartItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateTenderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTenderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTenderPartCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTenderPartCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTenderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderLabourCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTenderLabourItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateTenderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTenderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTenderLabourCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTenderLabourCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTenderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateWorkOrderWithTimestampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasWorkOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersWithStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasWorkOrdersWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasTendersWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersWithStatusWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersWithSearchTypeChassisStatuscodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersWithSearchTypeLicenceStatuscodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithStatusWithSearchTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithStatusWithSearchTypeWithPagingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithSearchTypeChassisStatuscodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithSearchTypeChassisStatuscodeWithPagingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithSearchTypeLicenceStatuscodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTendersWithSearchTypeLicenceStatuscodeWithPagingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersForCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrdersForCustomerWithStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderHourDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderPartsCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderPartsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderPartItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateWorkOrderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteWorkOrderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteWorkOrderPartCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderPartOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderPartCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderLabourCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWorkOrderLabourItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateWorkOrderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteWorkOrderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteWorkOrderLabourCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderLabourOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateWorkOrderLabourCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConvertTenderToWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EditCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FindCustomersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerFromTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerFromWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCustomerToTenderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCustomerToTenderByIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCustomerToWorkOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCustomerToWorkOrderByIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCountriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCompanyTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCompaniesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCompanyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodesTranslatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodeTranslatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodeTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusCodeTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Stays False only while default credentials are on because the constructor found a local
        ''' endpoint. Any write through the shadowed UseDefaultCredentials setter makes it True, and
        ''' nothing shown resets it afterwards, so an explicit choice is never overridden.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets up the endpoint and the credential flag together. The two steps must stay in this
        ''' order, because the Url setter reads the flag.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment runs through the shadowed Url setter below, not straight into the
            ' base property, so the credential check there also runs during construction while the
            ' flag still holds its default of False.
            Me.Url = My.MySettings.Default.AlviTec_wrAlviTec_Cloud
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed setter marks the flag True as a side effect. The next
                ' line puts it back to False, so that this automatic choice still counts as not
                ' explicit and a later change to a remote Url can undo it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to True at once. The Url setter's
                ' condition can then never hold for this instance, so later Url changes leave
                ' UseDefaultCredentials as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only hides the base member. Code that reaches the object through a
        ''' SoapHttpClientProtocol or other base-type reference gets the base Url and skips this
        ''' credential bookkeeping.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three parts must hold: the current base URL is local, no one set credentials
                ' explicitly, and the new value is not local. For example, an instance built with
                ' a local endpoint (flag False, default credentials on) that is then given a
                ' remote Url gets default credentials turned off. Moving from one local endpoint
                ' to another, or from remote to anything, changes nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly rather than the shadowed one, so turning
                    ' credentials off here does not count as an explicit choice and does not set
                    ' the flag.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check must read the
                ' old URL from MyBase.Url. Storing it first would compare the new value with
                ' itself, and the condition could never be true.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with Url, this shadowed property is only reached through a reference typed as this
        ''' class; setting the base property another way leaves the flag unchanged.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Records that the credential setting was chosen deliberately, which stops the Url
                ' setter from ever turning default credentials off for this instance. The
                ' constructor relies on this too, resetting the flag right after its own call.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each completion event has its own handler delegate type, named after its operation, and
        ''' pairs with the callback field of the same operation name. Subscribers attach handlers
        ''' here to receive the outcome of the matching asynchronous call.
        ''' </summary>
        Public Event CreateTenderCompleted As CreateTenderCompletedEventHandler
        
        Public Event GetTendersCompleted As GetTendersCompletedEventHandler
        
        Public Event GetTendersForCustomerCompleted As GetTendersForCustomerCompletedEventHandler
        
        Public Event GetTendersForCustomerWithStatusCompleted As GetTendersForCustomerWithStatusCompletedEventHandler
        
        ''' <summary>
        ''' Like the events above, this one only declares the handler type that subscribers must
        ''' match.
        ''' </summary>
        Public Event GetTendersWithStatusCompleted As GetTendersWithStatusCompletedEventHandler
        
    End Class
    
End Namespace
