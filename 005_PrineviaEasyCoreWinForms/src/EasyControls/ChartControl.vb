' Extends the DevExpress chart so it can join a control group controller, keeping it in at most
' one controller at a time through Add and Remove. When it gains focus it reports itself to
' FunctionKeysManager.
Imports System.ComponentModel
Imports DevExpress.XtraCharts
Imports Prinevia.EasyCore.WinForms.Components


Namespace EasyControls
<ToolboxBitmap(GetType(DevExpress.XtraCharts.ChartControl))>
<ToolboxItem(True)>
Public Class ChartControl
    Inherits DevExpress.XtraCharts.ChartControl

    Private m_controlGroupController As ucControlGroupController

    Public Sub New()
        MyBase.New()
        m_controlGroupController = Nothing
    End Sub

#Region "GROUPCONTROLLER"
    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
      Get
        Return m_controlGroupController
      End Get
      Set(ByVal value As ucControlGroupController)
        ' Nothing removes this chart from the current controller. A new controller gets Add,
        ' and a different previous one gets Remove.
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

#End Region

#Region "FunctionKeysManager"

    ''' <summary>
    ''' The manager is notified first, so the chart is registered before the base call raises
    ''' GotFocus to any handlers.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

#End Region


End Class
End Namespace
