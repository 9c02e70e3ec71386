' Extends the DevExpress navigation bar with control-group membership and focus reporting to
' FunctionKeysManager, and sets its look-and-feel in the constructor.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraNavBar

Namespace EasyControls
    ''' <summary>
    ''' NavBarControl control for EasyCore.
    ''' </summary>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraNavBar.NavBarControl))>
    Public Class NavBarControl
        Inherits DevExpress.XtraNavBar.NavBarControl

        ''' <summary>
        ''' Group that currently lists this control, kept in step with the Add and Remove calls in
        ''' the property setter.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController = Nothing

        Sub New()
            MyBase.New()
            Initialize()
            ' The application default style is read before SetSkinStyle changes this control's
            ' style, then applied again while the skin name set here remains.
            Dim amStyle = DevExpress.LookAndFeel.UserLookAndFeel.Default.Style
            Me.LookAndFeel.SetSkinStyle(DevExpress.LookAndFeel.SkinStyle.DevExpress)
            Me.LookAndFeel.SetStyle(amStyle, False, False)
        End Sub


        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Setting Nothing removes the control from its current group; a non-null value
                ' removes it from a different current group and calls Add on the new controller.
                If (value Is Nothing) Then
                    If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
                Else
                    If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                    If (m_controlGroupController IsNot value) Then value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property

        ''' <summary>
        ''' Reports focus to FunctionKeysManager before the base raises GotFocus, as the other
        ''' EasyControls do.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class
End Namespace
