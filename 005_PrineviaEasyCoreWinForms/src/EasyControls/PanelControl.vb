' Extends the DevExpress panel with control-group membership, focus reporting to
' FunctionKeysManager, and deferred size-change handling at run time.
Imports System.ComponentModel

Namespace EasyControls
    ''' <summary>
    ''' PanelControl control for EasyCore.
    ''' </summary>
    ''' <remarks></remarks>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.PanelControl))>
    Public Class PanelControl
        Inherits DevExpress.XtraEditors.PanelControl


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

        ''' <summary>
        ''' At run time with a handle, base size-change processing is queued with BeginInvoke and
        ''' runs after the current message is handled; in the designer or before a handle exists,
        ''' BeginInvoke is not used and the base runs at once.
        ''' </summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            If Not GlobalFunctions.IsDesignMode AndAlso Me.IsHandleCreated Then
                BeginInvoke(New MethodInvoker(Sub() MyBase.OnSizeChanged(e)))
            Else
                MyBase.OnSizeChanged(e)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' Reports focus before the base raises GotFocus.
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub


    End Class
End Namespace
