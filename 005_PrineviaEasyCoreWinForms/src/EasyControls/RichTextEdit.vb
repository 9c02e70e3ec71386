Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.XtraRichEdit

Namespace EasyControls
    ''' <summary>
    ''' RichTextEdit control for EasyCore.
    ''' </summary>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraRichEdit.RichEditControl))>
    Public Class RichTextEdit
        Inherits DevExpress.XtraRichEdit.RichEditControl

        ''' <summary>
        ''' Group membership is kept in step through the ControlGroupController property setter
        ''' only.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController = Nothing


        Public Overridable ReadOnly Property IsEditor As Boolean
            Get
                Return True
            End Get
        End Property

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Setting Nothing removes the control from its current group; a non-null value
                ' removes it from a different current group and calls Add on the new controller
                ' before storing it.
                If (value Is Nothing) Then
                    If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
                Else
                    If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                    If (m_controlGroupController IsNot value) Then value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' The function key manager is told about the focus before the base handler raises
            ' GotFocus.
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class
End Namespace
