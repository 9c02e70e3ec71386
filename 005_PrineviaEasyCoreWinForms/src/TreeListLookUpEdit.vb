' Extends the DevExpress tree-list lookup editor with a MandatoryField flag shown as a blue simple
' border, membership in a control group controller, and focus reporting to FunctionKeysManager.
' The string constant lets the designer skip serializing a False flag.
Imports System.ComponentModel

<ToolboxItem(True), ToolboxBitmap(GetType(DevExpress.XtraEditors.TreeListLookUpEdit))> _
Public Class TreeListLookUpEdit
    'BaseControl

    Inherits DevExpress.XtraEditors.TreeListLookUpEdit

    ''' <summary>
    ''' Kept as a string so it can be used in the DefaultValue attribute below.
    ''' </summary>
    Private Const C_Mandatory As String = "False" 'Overgenomen uit designer-waarde bij aanmaak van deze versie.


    Private m_mandatoryField As Boolean

    <ParenthesizePropertyName(True)>
    <ComponentModel.DefaultValue(GetType(Boolean), C_Mandatory)> _
    Public Property MandatoryField() As Boolean
        Get
            Return m_mandatoryField
        End Get
        Set(ByVal value As Boolean)
            m_mandatoryField = value
            ' Switching off resets the border color to Nothing and the style to Default, so any
            ' earlier border customisation is lost rather than restored.
            If m_mandatoryField Then
                Properties.Appearance.BorderColor = Color.Blue
                Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            Else
                Properties.Appearance.BorderColor = Nothing
                Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
            End If
        End Set
    End Property

    'UcBaseController
    Private m_controlGroupController As ucControlGroupController = Nothing
    ''' <summary>
    ''' Assigning Nothing or another controller removes this control from the current controller. A
    ''' different non-null value gets it added.
    ''' </summary>
    <ParenthesizePropertyName(True)> Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then m_controlGroupController.Remove(Me)
            Else
                ' Removes from the old controller only when moving to a different one; reassigning
                ' the same controller leaves membership untouched.
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then m_controlGroupController.Remove(Me)
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' Focus is reported before the base handling runs.
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

End Class
