' Extends the DevExpress progress bar with control-group membership and focus reporting, and sets
' its own Enabled flag whenever the parent's enabled state changes.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Namespace EasyControls

    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.ProgressBarControl))>
    Public Class ProgressBarControl

        Inherits DevExpress.XtraEditors.ProgressBarControl

        ''' <summary>
        ''' Group currently holding this control, kept in step by the setter's Add and Remove calls.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController = Nothing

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

#Region "Initialisation"

        Public Sub New()

        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' Reports focus before the base raises GotFocus.
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnParentEnabledChanged(ByVal e As EventArgs)
            ' Enabled is set to True before the base handler runs, so the control's own Enabled
            ' flag is True each time a parent is disabled or enabled.
            Me.Enabled = True
            MyBase.OnParentEnabledChanged(e)
        End Sub

#End Region

    End Class
End Namespace
