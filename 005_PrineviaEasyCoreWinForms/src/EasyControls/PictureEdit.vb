' Extends the DevExpress picture editor so it can join a ucControlGroupController, can open its
' menu on a left click when ShowMenuOnLeftClick is set, and reports each focus gain to
' FunctionKeysManager before the base handler runs.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls

    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.PictureEdit))> _
    Public Class PictureEdit
        Inherits DevExpress.XtraEditors.PictureEdit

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
                    ' Add is called only when the controller actually changes, so reassigning the
                    ' current one does not add the control again.
                    If Me.m_controlGroupController IsNot value Then value.Add(Me)
                End If
                Me.m_controlGroupController = value
            End Set
        End Property

        ''' <summary>
        ''' Off by default, as the constructor sets it; when on, a left click opens the editor's
        ''' Menu at the click point.
        ''' </summary>
        Private _ShowMenuOnLeftClick As Boolean
        <ParenthesizePropertyName(True)> _
        Public Property ShowMenuOnLeftClick() As Boolean
            Get
                Return _ShowMenuOnLeftClick
            End Get
            Set(ByVal value As Boolean)
                _ShowMenuOnLeftClick = value
            End Set
        End Property

        ''' <summary>
        ''' The menu is shown through MenuManagerHelper with the control's look and feel and menu
        ''' manager, at the click location in client coordinates; other buttons, or the flag being
        ''' off, do nothing here.
        ''' </summary>
        Private Sub PictureEdit_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
            If Me.ShowMenuOnLeftClick = True Then
                If e.Button = MouseButtons.Left Then
                    MenuManagerHelper.ShowMenu(Me.Menu, Me.LookAndFeel, Me.MenuManager, Me, e.Location)
                End If
            End If

        End Sub

        Public Sub New()
            MyBase.New()
            ShowMenuOnLeftClick = False
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class

End Namespace
