' Holds the reply of a shop-portal session request and the completion arguments that carry results
' of asynchronous web-service calls back to event handlers. Each completion class keeps the raw
' result array it is given. Its Result property first lets the AsyncCompletedEventArgs base
' rethrow any recorded error or cancellation, then casts the first array element to the
' operation's return type. GetShopPortalSessionCompletedEventArgs returns a
' ThirdPartySessionResponse, which is how the session data class reaches its callers. Result
' should be read only once the completion event has fired, and it throws instead of returning a
' value when the call failed or was cancelled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EW.Shopportal.ThirdPartyApi

    
    ''' <summary>
    ''' Plain data carrier for XmlSerializer: each public read/write property maps to an element of
    ''' the same name in the declared XML namespace. The private fields only back those properties,
    ''' so renaming a property changes the wire format while renaming a field does not.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>  _
    Public Class ThirdPartySessionResponse
        
        ''' <summary>
        ''' Stays Nothing when the reply has no such element, so callers must check it before use.
        ''' </summary>
        Private sessionTicketField As String
        
        Private startURLField As String
        
        ''' <summary>
        ''' Kept separate from StartURL; both are stored as received and are not validated or parsed
        ''' here.
        ''' </summary>
        Private startURL_iFrameField As String
        
        ''' <summary>
        ''' Value type, so an absent element leaves it at 0 rather than Nothing, and a missing
        ''' number cannot be told apart from a real 0.
        ''' </summary>
        Private klantNrField As Integer
        
        ''' <summary>
        ''' Nested complex type deserialized as its own object; Nothing when the reply omits it.
        ''' </summary>
        Private klantGegevensField As CustomerModel
        
        Private filiaalField As BranchModel
        
        '''<remarks/>
        Public Property SessionTicket() As String
            Get
                Return Me.sessionTicketField
            End Get
            Set
                Me.sessionTicketField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartURL() As String
            Get
                Return Me.startURLField
            End Get
            Set
                Me.startURLField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartURL_iFrame() As String
            Get
                Return Me.startURL_iFrameField
            End Get
            Set
                Me.startURL_iFrameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KlantNr() As Integer
            Get
                Return Me.klantNrField
            End Get
            Set
                Me.klantNrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KlantGegevens() As CustomerModel
            Get
                Return Me.klantGegevensField
            End Get
            Set
                Me.klantGegevensField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Filiaal() As BranchModel
            Get
                Return Me.filiaalField
            End Get
            Set
                Me.filiaalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetShopPortalUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output array of the call; within this class only element 0 is read, and only by
        ''' Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The exception, cancelled and userState
        ''' arguments go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as given. Result needs it non-empty, because indexing element 0 of
            ' Nothing or of an empty array throws.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Base-class guard: a set Error is rethrown wrapped in a
                ' TargetInvocationException, and Cancelled being True raises
                ' InvalidOperationException. The cast below therefore runs only for a successful
                ' call.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off this CType becomes a runtime string conversion, so a
                ' non-string element is turned into its text form instead of failing, and Nothing
                ' stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetShopPortalSessionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ThirdPartySessionResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' For a class type CType acts as a reference cast: an element of another type
                ' throws InvalidCastException, and Nothing is returned as Nothing.
                Return CType(Me.results(0),ThirdPartySessionResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetShopModulesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ShopModuleBase()
            Get
                Me.RaiseExceptionIfNecessary
                ' The stored array object is cast as a whole, so it must be a ShopModuleBase array
                ' or an array of a derived type. No copy is made, so changes to the returned array
                ' show in later reads of Result.
                Return CType(Me.results(0),ShopModuleBase())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RequestAvailabilityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ItemInfo()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ItemInfo())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateShoppingCartItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Integer conversion at run time: a boxed Integer unboxes directly, a numeric
                ' string such as "12" becomes 12, and Nothing yields 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetShoppingCartCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ShoppingCartItemBase()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShoppingCartItemBase())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteShoppingCartCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Boolean conversion at run time: Nothing becomes False, and a number becomes True
                ' unless it is zero, so 1 gives True and 0 gives False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OrderShoppingCartCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ShoppingCartOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A mismatched element throws InvalidCastException only when Result is read, not
                ' when these event args are built.
                Return CType(Me.results(0),ShoppingCartOrderResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetShoppingCartItemCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' As in UpdateShoppingCartItemCompletedEventArgs, Nothing converts to 0, so a
                ' missing value reads as a count of 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAanbiedingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Aanbieding()
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read repeats the work: a failed call rethrows its stored error every time,
                ' and a successful one returns the same stored array instance.
                Return CType(Me.results(0),Aanbieding())
            End Get
        End Property
    End Class
End Namespace
