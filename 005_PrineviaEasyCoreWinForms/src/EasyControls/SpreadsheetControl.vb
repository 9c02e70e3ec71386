' Subclass of the DevExpress spreadsheet control that can join a ucControlGroupController and
' reports each focus gain to FunctionKeysManager ahead of the base handling.
Option Strict On
Option Explicit On
Option Compare Binary
Option Infer On

Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
<ToolboxItem(True)>
<ToolboxBitmap(GetType(DevExpress.XtraLayout.LayoutControl))>
Public Class SpreadsheetControl
    Inherits DevExpress.XtraSpreadsheet.SpreadsheetControl

    Public Sub New()
        MyBase.New()
    End Sub

    Private m_controlGroupController As ucControlGroupController = Nothing
    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Membership changes only when the group differs. Nothing removes this control from
            ' its old group; a new group first removes it from the old one, then adds it.
            If (value Is Nothing) Then
                If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
            Else
                If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                If (m_controlGroupController IsNot value) Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

End Class
End Namespace
