Option Infer On
Option Explicit On
Option Strict On

Imports System.ComponentModel

Namespace EasyControls
  <ToolboxItem(True)> <ToolboxBitmap(GetType(Windows.Forms.FlowLayoutPanel))>
  Public Class FlowLayoutPanel
    Inherits Windows.Forms.FlowLayoutPanel

    ''' <summary>
    ''' Controller this panel was last passed to through the setter, or Nothing; the setter compares
    ''' against it to decide which Add and Remove calls to make.
    ''' </summary>
    Private m_controlGroupController As ucControlGroupController

    Public Sub New()
      MyBase.New()

      m_controlGroupController = Nothing
    End Sub

    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
      Get
        Return m_controlGroupController
      End Get
      Set(value As ucControlGroupController)
        ' Assigning Nothing unregisters the panel from its current controller. A new controller
        ' gets the panel added before the field is updated.
        If value Is Nothing Then
          If m_controlGroupController IsNot Nothing Then
            m_controlGroupController.Remove(Me)
          End If
        Else
          ' When switching from one controller to another, the old one gets Remove(Me) before the
          ' new one gets Add(Me).
          If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
            m_controlGroupController.Remove(Me)
          End If
          ' Assigning the controller that is already set skips Add, so repeat assignments do not
          ' call Add again.
          If m_controlGroupController IsNot value Then value.Add(Me)
        End If

        ' Updated last because the checks above need the previous value.
        m_controlGroupController = value
      End Set
    End Property

  End Class
End Namespace
