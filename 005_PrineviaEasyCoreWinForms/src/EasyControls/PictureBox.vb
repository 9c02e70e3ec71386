' Extends the WinForms picture box with control-group membership, an optional hand cursor,
' transparent-background support with double buffering, and focus reporting to
' FunctionKeysManager.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace EasyControls
    ''' <summary>
    ''' PictureBox control for EasyCore.
    ''' </summary>
    ''' <remarks></remarks>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(System.Windows.Forms.PictureBox))>
    Public Class PictureBox
        Inherits System.Windows.Forms.PictureBox

        ''' <summary>
        ''' Kept as a string because the DefaultValue attribute converts it to Boolean; it must
        ''' match the False start value of m_showHand.
        ''' </summary>
        Private Const C_Showhand As String = "False"
        Private m_controlGroupController As ucControlGroupController = Nothing
        Private m_showHand As Boolean = False

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Nothing removes the control from its current group; a different controller is
                ' sent Add(Me) after the old one gets Remove(Me), and reassigning the same
                ' controller changes nothing.
                If (value Is Nothing) Then
                    If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
                Else
                    If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                    If (m_controlGroupController IsNot value) Then value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), C_Showhand)>
        Public Property ShowHand As Boolean
            Get
                Return m_showHand
            End Get
            Set(value As Boolean)
                m_showHand = value
                ' Off sets DefaultCursor rather than any cursor assigned earlier, so a custom
                ' Cursor set before ShowHand is not kept.
                If (m_showHand) Then
                    Cursor = Cursors.Hand
                Else
                    Cursor = DefaultCursor
                End If
            End Set
        End Property

        Sub New()
            ' SupportsTransparentBackColor lets BackColor be Color.Transparent;
            ' OptimizedDoubleBuffer paints through an off-screen buffer to reduce flicker.
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class
End Namespace
