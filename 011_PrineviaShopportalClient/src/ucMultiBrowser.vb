''' <summary>
''' A toolbox browser control that picks its engine from ShopPortal.BrowserMode when it is
''' constructed, then turns off drag-and-drop, the context menu, script error dialogs and browser
''' shortcuts. It can join one control group controller at a time and reports each focus gain to the
''' function-key manager.
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.WebBrowser))> _
Public Class ucMultiBrowser
    Inherits MultiBrowser.MultiBrowser

    Private m_controlGroupController As EasyCore.WinForms.ucControlGroupController = Nothing
    <ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ControlGroupController() As EasyCore.WinForms.ucControlGroupController
        Get
            ControlGroupController = m_controlGroupController
        End Get
        Set(ByVal value As EasyCore.WinForms.ucControlGroupController)
            ' For example, switching from controller A to controller B removes the control from A
            ' and adds it to B. Assigning the same controller again does nothing, so the control
            ' is never added twice, and assigning Nothing only removes it.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                    m_controlGroupController.Remove(Me)
                End If
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    Public Sub New()

        ' The engine is read once per instance, so changing BrowserMode later does not affect
        ' controls that already exist.
        If ShopPortal.BrowserMode = ShopPortal.Browsers.Chromium Then
            DefaultBrowserMode = BrowserModes.Chromium
        Else
            DefaultBrowserMode = BrowserModes.InternetExplorer
        End If

        AllowWebbrowserDrop = False
        IsWebBrowserContextMenuEnabled = False

        ScriptErrorsSuppressed = True
        WebBrowserShortcutsEnabled = False
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' The function-key manager is told about the focus before the base handler raises
        ' GotFocus.
        EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
