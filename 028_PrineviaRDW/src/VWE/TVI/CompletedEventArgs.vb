' Carries the outcome of two asynchronous TVI calls to their completion handlers. Each class keeps
' the raw result array passed to its constructor. Its Result property first rethrows any stored
' error or cancellation, then casts the first array entry to the typed output. The two classes
' differ only in that output type.
Namespace VWE.TVI

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTVIExtendedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can create one. The exception and cancelled flag
        ''' go to the base class, which exposes them as Error and Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' After a failed call, reading Result throws a TargetInvocationException that wraps the
        ''' error. After a cancellation it throws an InvalidOperationException. Handlers should
        ''' check Error and Cancelled first.
        ''' </summary>
        Public ReadOnly Property Result() As cTVI_Extended_XMLOut
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), cTVI_Extended_XMLOut)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTVIExtendedV2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As cTVI_ExtendedV2_XMLOut
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), cTVI_ExtendedV2_XMLOut)
            End Get
        End Property
    End Class

End Namespace
