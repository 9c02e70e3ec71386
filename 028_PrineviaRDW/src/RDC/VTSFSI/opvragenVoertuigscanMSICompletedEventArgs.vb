' Hands the outcome of an asynchronous opvragenVoertuigscanMSI call to its Completed handler, and
' keeps the raw result array until Result is read.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace RDC.VTSFSI
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class opvragenVoertuigscanMSICompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As opvragenVoertuigscanMSIAntw
        Get
            ' If the call failed, this rethrows its error wrapped in a TargetInvocationException,
            ' and if it was cancelled it throws InvalidOperationException, so element 0 is only
            ' cast after a successful call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),opvragenVoertuigscanMSIAntw)
        End Get
    End Property
End Class

End Namespace
