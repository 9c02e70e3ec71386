Namespace VWE.OREH

    ''' <summary>
    ''' Handler shape for the five completion events in this namespace: the sender plus typed args
    ''' that hold either the response or the error and cancel state.
    ''' </summary>
    Public Delegate Sub OpvragenV2CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenV2CompletedEventArgs)
    Public Delegate Sub OpvragenV3CompletedEventHandler(ByVal sender As Object, ByVal e As OpvragenV3CompletedEventArgs)
    Public Delegate Sub UpdateTransactieMetWOKStatusCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTransactieMetWOKStatusCompletedEventArgs)
    Public Delegate Sub VersturenV2CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenV2CompletedEventArgs)
    Public Delegate Sub VersturenV3CompletedEventHandler(ByVal sender As Object, ByVal e As VersturenV3CompletedEventArgs)

    ''' <summary>
    ''' Same completed-args pattern as elsewhere: the constructor stores the out-values array, and
    ''' Result reads element 0.
    ''' </summary>
    Public Class OpvragenV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        ''' <summary>
        ''' Friend, so only this assembly builds these args. The exception and cancelled flag feed
        ''' the base Error and Cancelled properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As cOREH_XMLOutOpvragenV2
            Get
                ' Throws first when the call failed (TargetInvocationException wrapping Error) or
                ' was cancelled (InvalidOperationException), so no cast happens on a bad result.
                Me.RaiseExceptionIfNecessary
                ' InvalidCastException if element 0 is of another type. A Nothing element yields
                ' Nothing.
                Return CType(Me.results(0), cOREH_XMLOutOpvragenV2)
            End Get
        End Property
    End Class

    Public Class OpvragenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As OpvragenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), OpvragenOutputV3)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result uses the type name cTransactieOuputBijWOKStatus exactly as declared, so any rename
    ''' must change this cast and the property type together.
    ''' </summary>
    Public Class UpdateTransactieMetWOKStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As cTransactieOuputBijWOKStatus
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), cTransactieOuputBijWOKStatus)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' V2 send completion, with Result cast to cOREH_XMLOutVersturenV2 after the same error and
    ''' cancel check.
    ''' </summary>
    Public Class VersturenV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As cOREH_XMLOutVersturenV2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), cOREH_XMLOutVersturenV2)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' V3 send completion: the same guard, then element 0 is cast to VersturenOutputV3.
    ''' </summary>
    Public Class VersturenV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As VersturenOutputV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), VersturenOutputV3)
            End Get
        End Property
    End Class

End Namespace
