Imports System.ComponentModel

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmap(GetType(System.Windows.Forms.WebBrowser))>
Public Class WebBrowser
    'BaseControl
    Inherits System.Windows.Forms.WebBrowser

    'UcBaseController
    Private m_controlGroupController As ucControlGroupController = Nothing
    ''' <summary>
    ''' Keeps group membership in step: Nothing removes this control from the old controller, a
    ''' different controller moves it from the old one to the new one, and reassigning the same
    ''' controller adds nothing.
    ''' </summary>
    <ParenthesizePropertyName(True)> Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then m_controlGroupController.Remove(Me)
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then m_controlGroupController.Remove(Me)
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            ' Stored only after Remove and Add, so those calls run while the previous controller
            ' is still held here.
            m_controlGroupController = value
        End Set
    End Property

    ''' <summary>
    ''' Turns off drag-and-drop navigation, the built-in context menu and shortcut keys, and
    ''' suppresses script error dialogs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Uitschakelen schrijvem, browser toegankelijk voor debuggers
        Me.AllowWebBrowserDrop = False
        Me.IsWebBrowserContextMenuEnabled = False

        'Toch aanzetten
        '28-02-2011
        Me.ScriptErrorsSuppressed = True
        Me.WebBrowserShortcutsEnabled = False
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' Reports focus to the shared manager before the base handler raises GotFocus.
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub


End Class
End Namespace
