' Browser control that keeps its membership in a control group in step with its
' ControlGroupController property and reports focus to the function-key manager at run time.
Imports Prinevia.EasyCore.WinForms

<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.WebBrowser))> _
Public Class ucMultiBrowser
    Inherits Prinevia.MultiBrowser.MultiBrowser

    Private m_controlGroupController As ucControlGroupController = Nothing

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Leave the old group first; assigning the same group again neither removes nor
            ' re-adds, and assigning Nothing only detaches.
            If Not m_controlGroupController Is Nothing AndAlso Not m_controlGroupController Is value Then
                m_controlGroupController.Remove(Me)
            End If
            If Not value Is Nothing AndAlso Not value Is m_controlGroupController Then
                value.Add(Me)
            End If

            m_controlGroupController = value
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' At design time focus is not reported to the function-key manager.
        If Not GlobalFunctions.IsDesignMode() Then
            Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        End If

        MyBase.OnGotFocus(e)
    End Sub

End Class
