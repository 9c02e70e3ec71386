' Extends the DevExpress split container so it can join a ucControlGroupController group and so
' each focus gain is reported to FunctionKeysManager before the base focus handling.
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls

    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.SplitContainerControl))> _
    Public Class SplitContainerControl
        Inherits DevExpress.XtraEditors.SplitContainerControl

        Public Sub New()
            MyBase.New()
        End Sub

        Private m_controlGroupController As ucControlGroupController = Nothing
        <ParenthesizePropertyName(True)> _
        Public Property ControlGroupController() As ucControlGroupController
            Get
                Return Me.m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Remove is called on the controller held at that moment when it is cleared or
                ' replaced by a different one.
                If value Is Nothing Then
                    If Me.m_controlGroupController IsNot Nothing Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                Else
                    If Me.m_controlGroupController IsNot Nothing AndAlso Me.m_controlGroupController IsNot value Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                    ' Add is skipped when the assigned controller is the one already held, so
                    ' repeated assignment leaves a single membership; the field is written last on
                    ' every path.
                    If Me.m_controlGroupController IsNot value Then value.Add(Me)
                End If
                Me.m_controlGroupController = value
            End Set
        End Property

        ''' <summary>
        ''' The manager is notified before MyBase.OnGotFocus runs, so it learns of the focus first.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class

End Namespace
