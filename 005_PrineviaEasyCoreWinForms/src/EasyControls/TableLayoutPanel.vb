Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
<System.ComponentModel.ToolboxItem(True)>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TableLayoutPanel))>
Public Class TableLayoutPanel

    Inherits System.Windows.Forms.TableLayoutPanel

#Region "Properties"

    Private m_controlGroupController As ucControlGroupController = Nothing

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return (Me.m_controlGroupController)
        End Get

        Set

            ' Nothing detaches the panel from its current group. Any other value adds it to that
            ' group.
            If (Value Is Nothing) Then
                If (Not (Me.m_controlGroupController) Is Nothing) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
            Else
                If (Not (Me.m_controlGroupController) Is Nothing) AndAlso (Not (Me.m_controlGroupController) Is Value) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
                If (Not (Me.m_controlGroupController) Is Value) Then Value.Add(Me)
            End If

            Me.m_controlGroupController = Value
        End Set
    End Property

#End Region

    Private Sub TableLayoutPanel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        ' The panel hands focus to its first tab-stop child, searching nested controls without
        ' wrapping. An empty panel keeps focus.
        If Me.Controls.Count >= 1 Then
            Me.SelectNextControl(Me, True, True, True, False)
        End If

    End Sub

    Public Sub New()

        MyBase.New()

        'Deze waarden in combinatie voorkomen dat er gflikker is wanneer de form repaint
        'Indien we bv. , ControlStyles.Opaque toevoegen dan is er wel flikkering dus 
        Me.SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.UserPaint, True)

    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)

        MyBase.New()

        'Deze waarden in combinatie voorkomen dat er gflikker is wanneer de form repaint
        'Indien we bv. , ControlStyles.Opaque toevoegen dan is er wel flikkering dus 
        Me.SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer Or System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.UserPaint, True)

        ' Registering with the container disposes the panel along with it. A Nothing container
        ' throws here, after the styles are already set.
        container.Add(Me)

    End Sub

End Class
End Namespace
