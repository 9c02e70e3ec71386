' Extends the DevExpress pop-up memo editor with form behaviour that several controls share.
' Pressing Enter can move focus to the next control. A blue border marks a mandatory field. Label
' mode turns the editor into a bold, read-only, borderless display and can restore the earlier
' settings. The control can also join a group controller, and it keeps a default value that
' SetDefault restores. In design mode, editing the value also sets that default. Default size and
' margin come from string constants, which both the DefaultValue attributes and the constructor
' read, so the designer sees matching defaults.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmapAttribute(GetType(DevExpress.XtraEditors.MemoExEdit))>
  Public Class MemoExEdit : Inherits DevExpress.XtraEditors.MemoExEdit
    Implements UcDefaultInterface, UcLabelModeInterface

#Region "Constants"

    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"
    Private Const C_EnterMoveNextControl As String = "True"
    Private Const C_Mandatory As String = "False"
#End Region

#Region "Member Variables"

    Private m_EnterMovesNextControl As Boolean = True
    Private m_controlGroupController As ucControlGroupController = Nothing
    Private m_mandatoryField As Boolean
    Private m_labelMode As Boolean = False
    Private m_labelFont As Font
    Private m_defaultValue As Object

#End Region

#Region "Properties"

    ''' <summary>
    ''' When True, the KeyDown handler turns a plain Enter into a move to the next control.
    ''' </summary>
    <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
    Public Property EnterMoveNextControl() As Boolean
      Get
        Return m_EnterMovesNextControl
      End Get
      Set(ByVal value As Boolean)
        m_EnterMovesNextControl = value
      End Set
    End Property

    Public Overridable ReadOnly Property IsEditor() As Boolean
      Get
        Return True
      End Get
    End Property

    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
      Get
        Return m_controlGroupController
      End Get
      Set(ByVal value As ucControlGroupController)


        ' Nothing unregisters this control from the current controller; a different value moves
        ' it to the new one.
        If value Is Nothing Then
          If Not m_controlGroupController Is Nothing Then m_controlGroupController.Remove(Me)
        ElseIf Not value Is m_controlGroupController Then
          If Not m_controlGroupController Is Nothing Then m_controlGroupController.Remove(Me)
          value.Add(Me)
        End If

        ' Assigning the controller that is already set does nothing to registration but still
        ' stores the same value.
        m_controlGroupController = value
      End Set
    End Property


    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), C_Mandatory)>
    Public Property MandatoryField() As Boolean
      Get
        Return m_mandatoryField
      End Get
      Set(ByVal value As Boolean)

        m_mandatoryField = value

        ' Mandatory fields get a simple blue border; clearing the flag resets the border colour
        ' and returns to the default border style.
        If m_mandatoryField Then
          'Toon aan dat deze veld verplicht is
          MyBase.Properties.Appearance.BorderColor = Color.Blue
          MyBase.Properties.BorderStyle = BorderStyles.Simple
        Else
          Me.Properties.Appearance.BorderColor = Nothing
          MyBase.Properties.BorderStyle = BorderStyles.Default
        End If
      End Set
    End Property

    <ParenthesizePropertyName(True), Browsable(False), DefaultValue(GetType(Boolean), "false")>
    Public Property LabelMode() As Boolean Implements UcLabelModeInterface.LabelMode
      Get
        Return m_labelMode
      End Get
      Set(ByVal value As Boolean)
        ' Static locals in an instance setter are kept per instance, so the settings saved when
        ' label mode is entered are still there when it is left.
        Static borderStyleUpdateLabelMode As BorderStyles
        Static tabstopUpdateLabelMode As Boolean
        Static scrollbarUpdateLabelMode As ScrollBars
        Static readOnlyUpdateLabelMode As Boolean

        'labelmode veranderd ?
        If m_labelMode <> value Then
          'Set the value of the flag to the value passed in 
          m_labelMode = value

          ' The setter only runs when the value actually changes, so the saved settings are never
          ' overwritten by a repeated True.
          Me.SuspendLayout()

          'Als labelmode dan volgende eigenschappen instellen
          If m_labelMode Then
            ' The current border, tab stop, scroll bars and read-only state are saved first, so
            ' the Else branch can put them back.
            borderStyleUpdateLabelMode = Properties.BorderStyle
            tabstopUpdateLabelMode = TabStop
            scrollbarUpdateLabelMode = Properties.ScrollBars
            readOnlyUpdateLabelMode = Properties.ReadOnly

            Properties.BorderStyle = BorderStyles.Simple
            Properties.AppearanceReadOnly.BorderColor = Color.Transparent
            Properties.AppearanceReadOnly.Options.UseBorderColor = True
            ' A new bold font is made from the read-only font and kept in m_labelFont, so it can
            ' be disposed when label mode ends.
            m_labelFont = New System.Drawing.Font(Properties.AppearanceReadOnly.Font, FontStyle.Bold)
            Properties.AppearanceReadOnly.Font = m_labelFont


            Me.BackColor = Color.Transparent
            Properties.ReadOnly = True
            'UseBackColor , als we geen backcolor hebben voor focused moeten we backcolor van readonly gebruiken.
            Properties.AppearanceFocused.Options.UseBackColor = False
            Properties.ScrollBars = ScrollBars.None
            Me.TabStop = False
          Else
            ' Restores the saved settings, resets the read-only appearance to empty, and disposes
            ' the bold font made when label mode was entered.
            Properties.ReadOnly = readOnlyUpdateLabelMode
            Properties.AppearanceReadOnly.Assign(New AppearanceObject(DevExpress.Utils.AppearanceDefault.Empty))
            If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
            Properties.BorderStyle = borderStyleUpdateLabelMode

            'Only when a focused backcolor is assigned, UseBackColor = True
            Properties.AppearanceFocused.Options.UseBackColor = (Properties.AppearanceFocused.BackColor <> Color.Empty)
            Me.TabStop = tabstopUpdateLabelMode
            Properties.ScrollBars = scrollbarUpdateLabelMode
            Me.BackColor = Color.Empty
          End If

          Me.ResumeLayout()
        End If
      End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultSize)> Public Shadows Property Size() As Size
      Get
        Return MyBase.Size
      End Get
      Set(ByVal value As Size)
        MyBase.Size = value
      End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultMinimumSize)> Public Shadows Property MinimumSize() As Size
      Get
        Return MyBase.MinimumSize
      End Get
      Set(ByVal value As Size)
        MyBase.MinimumSize = value
      End Set
    End Property

    <DefaultValue(GetType(Padding), C_DefaultMargin)> Public Shadows Property Margin() As Padding

      Get
        Return MyBase.Margin
      End Get
      Set(value As Padding)
        MyBase.Margin = value
      End Set
    End Property

#End Region

#Region "Standaard interface"

    ''' <summary>
    ''' Holds the value that SetDefault writes back into EditValue.
    ''' </summary>
    <DefaultValue(GetType(Object), "")>
    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
      Get
        Return m_defaultValue
      End Get
      Set(value As Object)
        m_defaultValue = value
      End Set
    End Property

    ''' <summary>
    ''' Only in the designer, every change of EditValue is copied into DefaultValue, so the value
    ''' set at design time becomes the one SetDefault restores at run time.
    ''' </summary>
    Private Sub ctrlEditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EditValueChanged
      If DesignMode Then
        DefaultValue = EditValue
      End If
    End Sub
#End Region

#Region "Constructor"
    Public Sub New()
      MyBase.New

      ' The constants are split on commas and converted implicitly, so "100,22" gives Size(100,
      ' 22) and "3,1,3,1" gives Padding(3, 1, 3, 1).
      Me.Size = New Size(C_DefaultSize.Split(","c)(0), C_DefaultSize.Split(","c)(1))
      Me.MinimumSize = New Size(C_DefaultMinimumSize.Split(","c)(0), C_DefaultMinimumSize.Split(","c)(1))
      Me.Margin = New Padding(C_DefaultMargin.Split(","c)(0), C_DefaultMargin.Split(","c)(1), C_DefaultMargin.Split(","c)(2), C_DefaultMargin.Split(","c)(3))

    End Sub

#End Region

    ''' <summary>
    ''' Puts back the stored default value and clears any error text.
    ''' </summary>
    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
      EditValue = DefaultValue
      ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Plain Enter moves forward to the next tab-stop control within the top-level control,
    ''' wrapping at the end. Handled stops the editor from processing the key any further.
    ''' Shift+Enter is not caught, so the editor still receives it.
    ''' </summary>
    Private Sub MemoExEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
      If m_EnterMovesNextControl Then
        ' Catch 'Enter' key, but not if shift-enter is down
        If (e.KeyCode = Keys.Enter) AndAlso (Not e.Shift) Then
          ' Select next control
          TopLevelControl.SelectNextControl(Me, True, True, True, True)

          e.Handled = True
        End If
      End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
      ' The FunctionKeysManager singleton is told about the focus before the base focus handling
      ' runs.
      Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
      MyBase.OnGotFocus(e)
    End Sub
  End Class
End Namespace
