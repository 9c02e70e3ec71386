Option Strict Off
Option Explicit On

Imports System

Namespace EW.Shopportal.MainApi
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0")>  _
    Public Delegate Sub GetMembersCompletedEventHandler(ByVal sender As Object, ByVal e As GetMembersCompletedEventArgs)
    
End Namespace
