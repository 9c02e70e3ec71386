' Three WinForms controls are defined here, built on the DevExpress label, the DevExpress layout
' control and UcLine, and each one reports focus to the FunctionKeysManager singleton before the
' base focus handling runs. The label and the layout control keep a reference to a
' ucControlGroupController and keep the controller's membership in step by calling Remove and Add
' when that property changes. The label and the line shadow layout properties only to declare
' designer default values, and their constructors parse the same constant strings so the designer
' defaults and the start values match. The label also stores a restorable default value and can
' act as a clickable email or phone link.
#Region " Imports "

Imports Prinevia.Common
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.Utils.Controls
Imports Prinevia.EasyCore.WinForms.Components
Imports System.Drawing

Imports System.Drawing.Design
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom

#End Region

Namespace EasyControls

#Region " LabelControl "

    <ToolboxItem(True)>
    <System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.LabelControl))>
    Public Class LabelControl
        Inherits DevExpress.XtraEditors.LabelControl
        Implements UcDefaultInterface

        ''' <summary>
        ''' Defaults are comma-separated strings because DefaultValueAttribute converts them from
        ''' text; the constructor splits the same strings, so "100,22" becomes both the designer
        ''' default and a starting Size of 100 by 22.
        ''' </summary>
        Private Const C_DefaultSize As String = "100,22"
        Private Const C_DefaultMinimumSize As String = "0,22"
        Private Const C_DefaultMargin As String = "3,1,3,1"

        ''' <summary>
        ''' The setter reads this before overwriting it, so the label can detach itself from its
        ''' previous controller.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController = Nothing

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController() As ucControlGroupController
            Set(value As ucControlGroupController)

                ' Assigning Nothing detaches the label from its current controller, if it has one.
                If value Is Nothing Then
                    If m_controlGroupController IsNot Nothing Then
                        m_controlGroupController.Remove(Me)
                    End If
                Else
                    ' A new controller is added to; any different earlier controller is detached first.
                    If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                        m_controlGroupController.Remove(Me)
                    End If
                    ' This compares against the old value before the field is overwritten, so
                    ' assigning the same controller again calls neither Remove nor Add and does
                    ' not register the label twice.
                    If m_controlGroupController IsNot value Then value.Add(Me)
                End If

                m_controlGroupController = value

            End Set
            Get
                Return m_controlGroupController
            End Get
        End Property

        ''' <summary>
        ''' Getter and setter pass straight through to the base, and the shadow exists only so the
        ''' designer skips serializing a size equal to the default.
        ''' </summary>
        <DefaultValue(GetType(System.Drawing.Size), C_DefaultSize)>
        Public Shadows Property Size As Drawing.Size
            Get
                Return MyBase.Size
            End Get
            Set(value As Drawing.Size)
                MyBase.Size = value
            End Set
        End Property

        <DefaultValue(GetType(System.Drawing.Size), C_DefaultMinimumSize)>
        Public Shadows Property MinimumSize As Drawing.Size
            Get
                Return MyBase.MinimumSize
            End Get
            Set(value As Drawing.Size)
                MyBase.MinimumSize = value
            End Set
        End Property

        <DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)>
        Public Shadows Property Margin As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)

                MyBase.Text = value

                ' Only in the designer does the typed text become DefaultValue, so SetDefault
                ' later restores the design-time text; Text changes at run time leave the default
                ' alone.
                If MyBase.DesignMode Then
                    Me.DefaultValue = value
                End If

            End Set
        End Property

        Sub New()
            ' Each split piece is converted to Integer implicitly: element 0 gives the width and
            ' element 1 gives the height.
            MyBase.Size = New System.Drawing.Size(C_DefaultSize.Split(",")(0), C_DefaultSize.Split(",")(1))
            MyBase.MinimumSize = New System.Drawing.Size(C_DefaultMinimumSize.Split(",")(0), C_DefaultMinimumSize.Split(",")(1))
            ' "3,1,3,1" maps in order to left 3, top 1, right 3 and bottom 1.
            MyBase.Margin = New System.Windows.Forms.Padding(C_DefaultMargin.Split(",")(0), C_DefaultMargin.Split(",")(1), C_DefaultMargin.Split(",")(2), C_DefaultMargin.Split(",")(3))

        End Sub

        ''' <summary>
        ''' SetDefault restores this value; it is filled from design-time Text or through the
        ''' interface property.
        ''' </summary>
        Private m_defaultValue As Object

        ' Note: value should be of Type of the Control
        Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
            Get
                Return m_defaultValue
            End Get
            Set(value As Object)
                m_defaultValue = value
            End Set
        End Property

        Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
            ' This goes through the shadowed Text setter, and the Object is converted to String
            ' implicitly.
            Me.Text = Me.DefaultValue
        End Sub

        Private m_EmailControl As Boolean = False
        Private m_PhoneControl As Boolean = False

        ''' <summary>
        ''' Passing False only clears the flag, so the bold underlined font and hand cursor from an
        ''' earlier True call stay in place.
        ''' </summary>
        Public Sub MarkAsEmail(value As Boolean)

            m_EmailControl = value

            ' When the email option is chosen, we can adjust the Cursor and the Font for this LabelControl 
            If value Then
                ' A new Font is derived from the current one, with its style replaced by Bold plus
                ' Underline.
                MyBase.Font = New System.Drawing.Font(MyBase.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                MyBase.Cursor = Cursors.Hand
            End If

        End Sub
        ''' <summary>
        ''' This works like MarkAsEmail; both flags can be set at once, and the click handler then
        ''' checks email first.
        ''' </summary>
        Public Sub MarkAsPhonenumber(value As Boolean)

            m_PhoneControl = value

            ' When the phone option is chosen, we can adjust the Cursor and the Font for this LabelControl 
            If value Then
                MyBase.Font = New System.Drawing.Font(MyBase.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                MyBase.Cursor = Cursors.Hand
            End If

        End Sub


        ' When this LabelControl is marked as an Email, we can directly mail when the label is clicked 
        Private Sub LabelControl_Click(sender As Object, e As EventArgs) Handles MyBase.Click
            ' Email takes precedence, so when both flags are set the phone branch never runs, even
            ' if the text fails the email check.
            If (m_EmailControl) Then

                ' Check if the displayed value is an email address
                If Prinevia.Common.StringFunctions.IsValidEmailAddress(Me.Text) Then
                    ' Open a new mail message
                    System.Diagnostics.Process.Start("mailto:" & Me.Text)
                End If
            ElseIf m_PhoneControl Then
                If Not String.IsNullOrEmpty(Me.Text) Then
                    ' Any non-empty text is passed to the shell as a tel: URI without further
                    ' checks.
                    System.Diagnostics.Process.Start($"tel:{Me.Text}")
                End If
            End If

        End Sub

        ''' <summary>
        ''' Focus is reported to the manager before the base raises the GotFocus event.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)

            MyBase.OnGotFocus(e)
        End Sub

    End Class

#End Region

#Region " LayoutControl "

    <ToolboxItem(True)>
    <System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraLayout.LayoutControl))>
    Public Class LayoutControl
        Inherits DevExpress.XtraLayout.LayoutControl

        ''' <summary>
        ''' The ControlGroupController property below keeps its membership the same way as the
        ''' label's: detach from the old controller first, and add only when the controller changes.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController = Nothing

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController() As ucControlGroupController
            Set(value As ucControlGroupController)

                If value Is Nothing Then
                    If m_controlGroupController IsNot Nothing Then
                        m_controlGroupController.Remove(Me)
                    End If
                Else
                    If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                        m_controlGroupController.Remove(Me)
                    End If
                    ' Comparing against the old field prevents a duplicate Add when the same
                    ' controller is assigned again.
                    If m_controlGroupController IsNot value Then value.Add(Me)
                End If

                m_controlGroupController = value

            End Set
            Get
                Return m_controlGroupController
            End Get
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)

            MyBase.OnGotFocus(e)
        End Sub

    End Class

#End Region

#Region " Line "

    <ToolboxItem(True)>
    <System.Drawing.ToolboxBitmap(GetType(UcLine))>
    Public Class Line
        Inherits UcLine

        ''' <summary>
        ''' Parsed in the constructor into a Padding of 3, 1, 3, 1, matching the designer default
        ''' declared below.
        ''' </summary>
        Private Const C_DefaultMargin As String = "3,1,3,1"

        <DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)>
        Public Shadows Property Margin As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

        Sub New()
            ' This sets the starting margin to match the DefaultValue, so an unchanged margin is
            ' not serialized by the designer.
            MyBase.Margin = New System.Windows.Forms.Padding(C_DefaultMargin.Split(",")(0), C_DefaultMargin.Split(",")(1), C_DefaultMargin.Split(",")(2), C_DefaultMargin.Split(",")(3))

        End Sub

        ''' <summary>
        ''' Like the other controls, the line reports focus to the FunctionKeysManager before base
        ''' handling.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)

            MyBase.OnGotFocus(e)
        End Sub

    End Class

#End Region

End Namespace
