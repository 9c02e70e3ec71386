' Wraps the DevExpress scrollable container so that, on getting focus, it notifies the
' FunctionKeysManager singleton first and then runs the usual focus handling.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmapAttribute(GetType(XtraScrollableControl))>
  Public Class ScrollableControl : Inherits XtraScrollableControl

    Public Sub New()
      MyBase.New()

    End Sub


    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
      Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
      MyBase.OnGotFocus(e)
    End Sub
  End Class
End Namespace
