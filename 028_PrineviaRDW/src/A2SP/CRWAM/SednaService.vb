' Adds an opvragenCompleted event to the CRWAM SednaService and declares its delegate, which
' passes the sender and an opvragenCompletedEventArgs.
Option Strict On
Option Explicit On


Namespace A2SP.CRWAM
    
    Partial Public Class SednaService
        
        Public Event opvragenCompleted As opvragenCompletedEventHandler

    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub opvragenCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenCompletedEventArgs)
    
End Namespace
