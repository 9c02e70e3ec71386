Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' Extends the DevExpress spin editor so it can belong to one ucControlGroupController group and
''' report focus to the shared FunctionKeysManager instance. The ControlGroupController setter keeps
''' membership in step with the stored field: it leaves the previous group before joining a new one,
''' and OnGotFocus notifies the manager on every focus.
''' </summary>
<System.ComponentModel.ToolboxItem(True)>
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.SpinEdit))>
Public Class SpinEdit

    Inherits DevExpress.XtraEditors.SpinEdit

#Region "Properties"

    Private m_controlGroupController As ucControlGroupController = Nothing

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return (Me.m_controlGroupController)
        End Get

        Set

            ' Nothing detaches the editor from its current group. Any other value adds it to that
            ' group.
            If (Value Is Nothing) Then
                If (Not (Me.m_controlGroupController) Is Nothing) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
            Else
                If (Not (Me.m_controlGroupController) Is Nothing) AndAlso (Not (Me.m_controlGroupController) Is Value) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
                ' Reassigning the controller the editor already has calls neither Remove nor Add,
                ' so repeated sets never add the editor to one group twice.
                If (Not (Me.m_controlGroupController) Is Value) Then Value.Add(Me)
            End If

            ' The field is updated last so the checks above still compare against the previous
            ' controller.
            Me.m_controlGroupController = Value
        End Set
    End Property

#End Region

    Protected Overrides Sub OnGotFocus(e As EventArgs)

        ' The manager is told before the base raises GotFocus to subscribers.
        FunctionKeysManager.Instance.ReceivedFocus(Me)

        MyBase.OnGotFocus(e)

    End Sub

End Class
End Namespace
