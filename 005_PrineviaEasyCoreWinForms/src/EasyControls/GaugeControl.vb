' Extends the DevExpress gauge control so it can belong to a ucControlGroupController, and reports
' each focus gain to the FunctionKeysManager singleton before the base focus handling runs.
Imports System.ComponentModel

Namespace EasyControls
<ToolboxItem(True)> _
<ToolboxBitmap(GetType(DevExpress.XtraGauges.Win.GaugeControl))> _
Public Class GaugeControl
    Inherits DevExpress.XtraGauges.Win.GaugeControl

#Region " Private Constants and Properties "

    Private m_controlGroupController As ucControlGroupController = Nothing

#End Region

#Region " Public Properties "

    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal Value As ucControlGroupController)
            ' Keeps group membership in step with the field. The control is removed from the old
            ' group and added to the new one only when they differ, so assigning the current group
            ' again does not add it a second time.
            If Value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot Value Then
                    m_controlGroupController.Remove(Me)
                End If
                If m_controlGroupController IsNot Value Then Value.Add(Me)
            End If
            m_controlGroupController = Value
        End Set
    End Property

#End Region

#Region " Public Events "

#End Region

#Region " Public Methods "

#End Region

#Region " Private Methods "

#End Region

#Region " Protected Methods "

    Protected Overrides Sub OnGotFocus(e As System.EventArgs)
        ' The manager is told before MyBase.OnGotFocus, so it sees the focus change before any
        ' GotFocus handlers run.
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

#End Region

End Class
End Namespace
