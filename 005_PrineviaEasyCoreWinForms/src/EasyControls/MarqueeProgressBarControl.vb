' Wraps the DevExpress marquee progress bar so enabling or disabling it also starts or stops the
' animation, and reports focus to the function-keys manager.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmap(GetType(Global.DevExpress.XtraEditors.MarqueeProgressBarControl))>
Public Class MarqueeProgressBarControl
    Inherits Global.DevExpress.XtraEditors.MarqueeProgressBarControl

    Public Sub New()
    End Sub

    <DefaultValue(GetType(Boolean), "True")>
    Public Overloads Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            MyBase.Enabled = value
            ' Stopped is kept as the inverse of Enabled, so a disabled bar freezes and re-enabling
            ' it resumes the marquee.
            Properties.Stopped = Not value
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace
