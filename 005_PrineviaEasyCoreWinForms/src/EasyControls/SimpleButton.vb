' Extends the DevExpress SimpleButton with a designer-visible link to a ucControlGroupController
' and with default size, minimum size and margin. The three string constants feed both the
' DefaultValue attributes and the constructor, so a new button starts at exactly the values the
' designer treats as defaults. Gaining focus reports the button to FunctionKeysManager before base
' focus handling runs.
Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
<System.ComponentModel.ToolboxItem(True)>
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.SimpleButton))>
Public Class SimpleButton

    Inherits DevExpress.XtraEditors.SimpleButton

#Region "Properties"

    ''' <summary>
    ''' Kept as text because DefaultValue(Type, String) converts through the type converter; the
    ''' constructor splits the same text on commas, so "100,22" gives width 100 and height 22.
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"

    Private m_controlGroupController As ucControlGroupController = Nothing

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return (Me.m_controlGroupController)
        End Get

        Set

            ' Keeps controller membership in step with the field: Nothing detaches from the old
            ' controller, a different controller detaches from the old one and attaches to the
            ' new, and assigning the current controller again calls neither Add nor Remove.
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

    ''' <summary>
    ''' Shadowed only to carry the DefaultValue; reads and writes go straight to the base Size.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), C_DefaultSize)>
    Public Shadows Property Size() As System.Drawing.Size
        Get
            Return (MyBase.Size)
        End Get
        Set(ByVal Value As System.Drawing.Size)
            MyBase.Size = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), C_DefaultMinimumSize)>
    Public Shadows Property MinimumSize() As System.Drawing.Size
        Get
            Return (MyBase.MinimumSize)
        End Get
        Set(ByVal Value As System.Drawing.Size)
            MyBase.MinimumSize = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)>
    Public Shadows Property Margin() As System.Windows.Forms.Padding
        Get
            Return (MyBase.Margin)
        End Get
        Set(ByVal Value As System.Windows.Forms.Padding)
            MyBase.Margin = Value
        End Set
    End Property

#End Region

    Public Sub New()

        MyBase.Size = New System.Drawing.Size(CInt(C_DefaultSize.Split(","c)(0)), CInt(C_DefaultSize.Split(","c)(1)))
        MyBase.MinimumSize = New System.Drawing.Size(CInt(C_DefaultMinimumSize.Split(","c)(0)), CInt(C_DefaultMinimumSize.Split(","c)(1)))
        ' Padding takes left, top, right, bottom, so "3,1,3,1" gives 3 pixels at the sides and 1
        ' above and below.
        MyBase.Margin = New System.Windows.Forms.Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))

    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)

        FunctionKeysManager.Instance.ReceivedFocus(Me)

        MyBase.OnGotFocus(e)

    End Sub

End Class
End Namespace
