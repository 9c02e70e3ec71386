' Extends the DevExpress memo editor with behaviour shared by the EasyControls: membership in a
' control group, a constants controller that configures the control once its window handle exists,
' a default value captured at design time and restored by SetDefault, a blue border for mandatory
' input, and a read-only bold label mode. The constructor writes Size, MinimumSize and Margin from
' the same string constants that the shadowing properties name in their DefaultValue attributes.
' Enter moves focus to the next control unless Shift is held, and each focus gain is reported to
' FunctionKeysManager before the base handling runs.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace EasyControls

    ''' <summary>
    ''' Overridden and extended DevExpress.XtraEditors.MemoEdit
    ''' </summary>
    ''' <remarks></remarks>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.MemoEdit))>
    Public Class MemoEdit
        Inherits DevExpress.XtraEditors.MemoEdit
        Implements UcDefaultInterface, UcConstantsInterface, UcLabelModeInterface


#Region "Declarations "

        ''' <summary>
        ''' These strings feed both the DefaultValue attributes and the constructor, so each default
        ''' is written once; the constructor splits them on commas, so "100,22" gives width 100 and
        ''' height 22.
        ''' </summary>
        Private Const C_DefaultSize As String = "100,22"
        Private Const C_DefaultMinimumSize As String = "0,22"
        Private Const C_DefaultMargin As String = "3,1,3,1"
        Private Const C_EnterMoveNextControl As String = "True"
        Private Const C_Mandatory As String = "False"

        ''' <summary>
        ''' Starts True to match C_EnterMoveNextControl, which the designer treats as the unchanged
        ''' value.
        ''' </summary>
        Private m_EnterMovesNextControl As Boolean = True
        Private m_controlGroupController As ucControlGroupController = Nothing
        Private m_constantsController As UcBaseConstantsController = Nothing
        Private m_constantsTable As String = ""
        Private m_constantsColumn As String = ""
        Private m_mandatoryField As Boolean
        Private m_labelMode As Boolean = False
        ''' <summary>
        ''' Bold font created each time label mode turns on and disposed when it turns off.
        ''' </summary>
        Private m_labelFont As Font

#End Region

        ''' <summary>
        ''' Whether the Enter key moves the focus to the next control.
        ''' </summary>
        <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
        Public Property EnterMoveNextControl As Boolean
            Get
                Return m_EnterMovesNextControl
            End Get
            Set(ByVal value As Boolean)
                m_EnterMovesNextControl = value
            End Set
        End Property

#Region "Component Interfaces"

        ''' <summary>
        ''' Returns whether the control can enter data.
        ''' </summary>
        Public Overridable ReadOnly Property IsEditor As Boolean
            Get
                ' Always True; Overridable, so a derived class can return a different answer.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Control group controller of the control.
        ''' </summary>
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

        ''' <summary>
        ''' UcConstantsInterface Implementation
        ''' </summary>
        <ParenthesizePropertyName(True)>
        Public Property ConstantsController As UcBaseConstantsController Implements UcConstantsInterface.ConstantsController
            Get
                Return m_constantsController
            End Get
            Set(ByVal value As UcBaseConstantsController)
                ' Only stored here; SetupControl is called from Control_HandleCreated, so
                ' assigning a controller after the handle exists has no effect until a handle is
                ' created again.
                m_constantsController = value
            End Set
        End Property

        ''' <summary>
        ''' UcConstantsInterface Implementation
        ''' </summary>
        <ParenthesizePropertyName(True)>
        Public Property ConstantsTable As String Implements UcConstantsInterface.ConstantsTable
            Get
                Return m_constantsTable
            End Get
            Set(ByVal value As String)
                m_constantsTable = value
            End Set
        End Property

        ''' <summary>
        ''' UcConstantsInterface Implementation
        ''' </summary>
        <ParenthesizePropertyName(True)>
        Public Property ConstantsColumn As String Implements UcConstantsInterface.ConstantsColumn
            Get
                Return m_constantsColumn
            End Get
            Set(ByVal value As String)
                m_constantsColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Add Mandatory property for showing required input.
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), C_Mandatory)>
        Public Property MandatoryField As Boolean
            Get
                Return m_mandatoryField
            End Get
            Set(ByVal value As Boolean)
                m_mandatoryField = value
                ' On switches to a simple blue border; off clears the border colour and returns to
                ' the default border style, so a border colour set elsewhere is lost as well.
                If m_mandatoryField Then
                    Me.Properties.Appearance.BorderColor = Color.Blue
                    Me.Properties.BorderStyle = BorderStyles.Simple
                Else
                    Me.Properties.Appearance.BorderColor = Nothing
                    Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
                End If
            End Set
        End Property


        <ParenthesizePropertyName(True)>
        <Browsable(False)>
        <DefaultValue(GetType(Boolean), "false")>
        Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
            Get
                Return m_labelMode
            End Get
            Set(value As Boolean)
                ' Acts only on a real change, so the Else branch runs only after label mode was
                ' switched on, and the am fields then hold the values saved at that point.
                If (m_labelMode <> value) Then
                    m_labelMode = value
                    'LabelMode: geen kaderlijn, geen background-color, font-style = bold, met option tabstop=false
                    '.BorderColor = Transparant, UseBrderColor = True

                    Me.SuspendLayout()
                    If m_labelMode Then
                        ' Border style, tab stop and scroll bars are saved before being
                        ' overwritten, so switching back restores what the control had before.
                        amBorderStyle = Me.Properties.BorderStyle
                        amTabStop = Me.TabStop
                        amScrollbars = Me.Properties.ScrollBars

                        Me.Properties.BorderStyle = BorderStyles.Simple
                        Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                        Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True
                        ' Derived from the current read-only font, since the read-only appearance
                        ' is the one shown once ReadOnly is set below.
                        m_labelFont = New System.Drawing.Font(Me.Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                        Me.Properties.AppearanceReadOnly.Font = m_labelFont
                        Me.BackColor = Color.Transparent
                        Me.Properties.ReadOnly = True
                        Me.Properties.AppearanceFocused.Options.UseBackColor = False
                        Me.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
                        Me.TabStop = False
                    Else
                        Me.Properties.ReadOnly = False
                        ' Resetting AppearanceReadOnly to an empty appearance drops the
                        ' transparent border and the bold font together before that font is
                        ' disposed; read-only appearance set before label mode is not brought
                        ' back.
                        Me.Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
                        If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                        Me.Properties.BorderStyle = amBorderStyle
                        ' The focused back colour is used again only if one is set, because label
                        ' mode switched its use off.
                        Me.Properties.AppearanceFocused.Options.UseBackColor = (Me.Properties.AppearanceFocused.BackColor <> Nothing)

                        Me.TabStop = amTabStop
                        Me.Properties.ScrollBars = amScrollbars
                        ' Color.Empty makes BackColor follow the default again instead of staying
                        ' transparent.
                        Me.BackColor = Color.Empty
                    End If
                    Me.ResumeLayout()
                End If
            End Set
        End Property


        ''' <summary>
        ''' Shadows the base Size only to attach a DefaultValue equal to the constructor's 100 by
        ''' 22, so the designer does not serialize that size; MinimumSize and Margin below do the
        ''' same.
        ''' </summary>
        <DefaultValue(GetType(System.Drawing.Size), C_DefaultSize)>
        Overloads Property Size() As System.Drawing.Size
            Get
                Return MyBase.Size
            End Get
            Set(ByVal value As System.Drawing.Size)
                MyBase.Size = value
            End Set
        End Property

        <DefaultValue(GetType(System.Drawing.Size), C_DefaultMinimumSize)>
        Overloads Property MinimumSize() As System.Drawing.Size
            Get
                Return MyBase.MinimumSize
            End Get
            Set(ByVal value As System.Drawing.Size)
                MyBase.MinimumSize = value
            End Set
        End Property

        <DefaultValue(GetType(Padding), C_DefaultMargin)>
        Overloads Property Margin() As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

#End Region

#Region "UcDefaultInterface implementation"
        ''' <summary>
        ''' Value SetDefault writes back into EditValue; in the designer it follows EditValue
        ''' through ctrlEditValueChanged.
        ''' </summary>
        Private m_defaultValue As Object

        Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
            Get
                Return m_defaultValue
            End Get
            Set(value As Object)
                m_defaultValue = value
            End Set
        End Property

        Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles Me.EditValueChanged
            ' Only in the designer: a value entered there becomes the default, while run-time
            ' edits leave it unchanged.
            If DesignMode Then
                DefaultValue = EditValue
            End If
        End Sub
#End Region


#Region "Initialisation"

        ''' <summary>
        ''' New routine
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()

            'Instellen van de default waarden 
            MyBase.Size = New System.Drawing.Size(C_DefaultSize.Split(CChar(","))(0), C_DefaultSize.Split(CChar(","))(1))
            ' Each part is converted from string to Integer implicitly: "0,22" gives minimum width
            ' 0 and height 22, and "3,1,3,1" gives margins left 3, top 1, right 3, bottom 1.
            MyBase.MinimumSize = New System.Drawing.Size(C_DefaultMinimumSize.Split(CChar(","))(0), C_DefaultMinimumSize.Split(CChar(","))(1))
            MyBase.Margin = New Padding(C_DefaultMargin.Split(CChar(","))(0), C_DefaultMargin.Split(CChar(","))(1), C_DefaultMargin.Split(CChar(","))(2), C_DefaultMargin.Split(CChar(","))(3))

        End Sub

        ''' <summary>
        ''' Restores the design-time value and also clears any error text, so a reset control shows
        ''' no validation message.
        ''' </summary>
        Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
            Me.EditValue = DefaultValue
            ErrorText = String.Empty
        End Sub

#End Region

#Region "Default KeyDown"

        Private Sub MemoEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            ' Enter alone moves focus forward among the tab-stop controls of the top-level form,
            ' entering nested containers and wrapping after the last one; Shift+Enter is not
            ' marked handled, so the base editor processes it.
            If (m_EnterMovesNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Shift) Then
                e.Handled = True
                Me.TopLevelControl.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

#End Region


        ''' <summary>
        ''' Handle handle created event
        ''' </summary>
        ''' <param name="sender">The sender</param>
        ''' <param name="e">Event arguments</param>
        ''' <remarks></remarks>
        Private Sub Control_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated
            ' Runs on every handle creation, including a recreated handle, so SetupControl can be
            ' called more than once for the same control.
            If (Me.m_constantsController IsNot Nothing) Then m_constantsController.SetupControl(Me)
        End Sub

#Region "Handle keystrokes"


        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            ' Reported before base processing, so FunctionKeysManager knows the focused control
            ' before GotFocus handlers run.
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

#End Region

        ''' <summary>
        ''' Saved by LabelMode on entry and restored on exit; they only hold meaningful values once
        ''' label mode has been switched on.
        ''' </summary>
        Private amBorderStyle As BorderStyles
        Private amTabStop As Boolean
        Private amScrollbars As System.Windows.Forms.ScrollBars

    End Class


End Namespace
