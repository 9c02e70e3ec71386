' Extends the DevExpress checked combo box with a read-only label mode, a blue border for
' mandatory fields, registration with a ucControlGroupController, a restorable default value and
' error-text handling. The string constants feed both the DefaultValue attributes and the
' constructor, so the designer's defaults and the real initial values agree. Turning LabelMode on
' saves the border style, tab stop, first-button visibility and null text into private fields, and
' turning it off writes them back. The control also reacts to its own events: entering it clears
' EeException, an invalid value goes to EcGlobals.SetErrorText, and gaining focus notifies
' FunctionKeysManager.
#Region " Imports "

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Prinevia.EasyCore.EasyException
Imports Prinevia.EasyCore.WinForms.Components

#End Region

Namespace EasyControls
<System.ComponentModel.ToolboxItem(True),
System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.CheckedComboBoxEdit))>
Public Class CheckedComboBoxEdit
  Inherits DevExpress.XtraEditors.CheckedComboBoxEdit
  Implements UcDefaultInterface, UcLabelModeInterface

#Region " Constants "
  ''' <summary>
  ''' These are kept as strings because DefaultValue attributes take a string the type converter
  ''' reads; the constructor parses the same strings for the starting values.
  ''' </summary>
  Private Const C_Mandatory As String = "False"
  Private Const C_DefaultSize As String = "100,22"
  Private Const C_DefaultMinimumSize As String = "0,22"
  Private Const C_DefaultMargin As String = "3,1,3,1"
  Private Const C_DefaultDropDownStyle As String = "DropDownList"
  Private Const C_EnterMoveNextControl As String = "True"

#End Region
#Region " Controlgroupcontroller "

  Private m_controlGroupController As ucControlGroupController
  <System.ComponentModel.ParenthesizePropertyName(True)>
  Public Property ControlGroupController() As ucControlGroupController
    Get
      Return Me.m_controlGroupController
    End Get
    Set(value As ucControlGroupController)
      ' Setting Nothing detaches from the current controller. Setting a different controller
      ' removes the control from the old one before adding it to the new one. Setting the same
      ' controller again adds nothing, so the control is never registered twice.
      If value Is Nothing Then
        If Me.m_controlGroupController IsNot Nothing Then
          Me.m_controlGroupController.Remove(Me)
        End If
      Else
        If Me.m_controlGroupController IsNot Nothing AndAlso Me.m_controlGroupController IsNot value Then
          Me.m_controlGroupController.Remove(Me)
        End If
        If Me.m_controlGroupController IsNot value Then value.Add(Me)
      End If
      Me.m_controlGroupController = value
    End Set
  End Property

#End Region
#Region " LabelMode "

  Private m_labelMode As Boolean
  Private m_labelFont As Font
  <System.ComponentModel.Browsable(False),
  System.ComponentModel.ParenthesizePropertyName(True),
  System.ComponentModel.DefaultValue(GetType(Boolean), "false")>
  Public Property LabelMode() As Boolean Implements UcLabelModeInterface.LabelMode
    Get
      Return Me.m_labelMode
    End Get
    Set(value As Boolean)
      ' The body runs only on a real change, so setting True twice does not overwrite the saved
      ' originals with label-mode values.
      If Me.m_labelMode <> value Then
        Me.m_labelMode = value
        Me.SuspendLayout()
        If Me.m_labelMode Then
          ' Store original values
          _borderStyle = Me.Properties.BorderStyle
          _tabStop = Me.TabStop
          _visibleButtons = Me.Properties.Buttons(0).Visible
          _nullText = Me.Properties.NullText

          ' disable the controls functionality
          Me.Properties.BorderStyle = BorderStyles.Simple
          ' A transparent border colour and transparent back colour make the read-only editor look
          ' like plain text.
          Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
          Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True
          ' The bold font is kept in m_labelFont so it can be disposed when label mode is switched
          ' off.
          m_labelFont = New Font(Me.Properties.AppearanceReadOnly.Font, FontStyle.Bold)
          Me.Properties.AppearanceReadOnly.Font = m_labelFont
          Me.BackColor = Color.Transparent
          Me.Properties.ReadOnly = True
          Me.Properties.AppearanceFocused.Options.UseBackColor = False
          Me.TabStop = False
          Me.Properties.Buttons(0).Visible = False
          Me.Properties.NullText = ""
        Else
          Me.Properties.ReadOnly = False
          ' Resetting AppearanceReadOnly to an empty appearance drops the transparent border and
          ' bold font before the font is disposed on the next line.
          Me.Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
          If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
          ' Restores the border style captured when label mode began, so a MandatoryField change
          ' made while in label mode is overwritten here.
          Me.Properties.BorderStyle = _borderStyle
          ' Focused back colour is used again only if one was explicitly set.
          Me.Properties.AppearanceFocused.Options.UseBackColor = Me.Properties.AppearanceFocused.BackColor <> Color.Empty
          Me.TabStop = _tabStop
          Me.Properties.Buttons(0).Visible = _visibleButtons
          Me.BackColor = Color.Empty
          Me.Properties.NullText = _nullText
        End If
        Me.ResumeLayout()
      End If
    End Set
  End Property

#End Region
#Region " MandatoryField "

  Private m_mandatoryField As Boolean
  <System.ComponentModel.ParenthesizePropertyName(True),
  System.ComponentModel.DefaultValue(GetType(Boolean), C_Mandatory)>
  Public Property MandatoryField() As Boolean
    Get
      Return Me.m_mandatoryField
    End Get
    Set(value As Boolean)
      Me.m_mandatoryField = value
      ' A mandatory field gets a simple blue border. Clearing the flag resets both the border
      ' colour and the style to their defaults.
      If Me.m_mandatoryField Then
        Me.Properties.Appearance.BorderColor = Color.Blue
        Me.Properties.BorderStyle = BorderStyles.Simple
      Else
        Me.Properties.Appearance.BorderColor = Nothing
        Me.Properties.BorderStyle = BorderStyles.Default
      End If

    End Set
  End Property

#End Region

  ''' <summary>
  ''' These hold the pre-label-mode state and only carry meaning after LabelMode has been set True.
  ''' </summary>
  Private _borderStyle As BorderStyles
  Private _tabStop As Boolean
  Private _visibleButtons As Boolean
  Private _nullText As String

#Region " EnterMoveNextControl "

  <System.ComponentModel.DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
  Public Overloads Property EnterMoveNextControl() As Boolean
    Get
      Return MyBase.EnterMoveNextControl
    End Get
    Set(value As Boolean)
      MyBase.EnterMoveNextControl = value
    End Set
  End Property

#End Region

#Region " Default Size, MinumumSize, Margin and Dropdownstyle "

  <System.ComponentModel.DefaultValue(GetType(Size), C_DefaultSize)>
  Public Overloads Property Size() As Size
    Get
      Return MyBase.Size
    End Get
    Set(value As Size)
      MyBase.Size = value
    End Set
  End Property
  <System.ComponentModel.DefaultValue(GetType(Size), C_DefaultMinimumSize)>
  Public Overloads Property MinimumSize() As Size
    Get
      Return MyBase.MinimumSize
    End Get
    Set(value As Size)
      MyBase.MinimumSize = value
    End Set
  End Property
  <System.ComponentModel.DefaultValue(GetType(Padding), C_DefaultMargin)>
  Public Overloads Property Margin() As Padding
    Get
      Return MyBase.Margin
    End Get
    Set(value As Padding)
      MyBase.Margin = value
    End Set
  End Property
  <System.ComponentModel.DefaultValue(GetType(Windows.Forms.ComboBoxStyle), C_DefaultDropDownStyle)>
  Public Overloads Property DropDownStyle() As Windows.Forms.ComboBoxStyle
    Get
      ' Maps the DevExpress text edit style onto the WinForms enum: DisableTextEditor is Simple,
      ' HideTextEditor is DropDownList, Standard is DropDown.
      Select Case Properties.TextEditStyle
        Case TextEditStyles.DisableTextEditor : Return ComboBoxStyle.Simple
        Case TextEditStyles.HideTextEditor : Return ComboBoxStyle.DropDownList
        Case TextEditStyles.Standard : Return ComboBoxStyle.DropDown
      End Select
    End Get
    Set(value As Windows.Forms.ComboBoxStyle)
      ' The same mapping in reverse. Any other ComboBoxStyle value leaves TextEditStyle unchanged.
      Select Case value
        Case ComboBoxStyle.Simple : Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        Case ComboBoxStyle.DropDownList : Properties.TextEditStyle = TextEditStyles.HideTextEditor
        Case ComboBoxStyle.DropDown : Properties.TextEditStyle = TextEditStyles.Standard
        Case Else
      End Select
    End Set
  End Property

#End Region
#Region " DialogOnError "

  Private Const C_DialogOnError As String = "False"
  Private m_dialogOnError As Boolean
  <System.ComponentModel.ParenthesizePropertyName(True),
  System.ComponentModel.DefaultValue(GetType(Boolean), C_DialogOnError)>
  Public Property DialogOnError() As Boolean
    Get
      Return Me.m_dialogOnError
    End Get
    Set(value As Boolean)
      Me.m_dialogOnError = value
    End Set
  End Property
#End Region
#Region " New "

  Public Sub New()
    MyBase.New()
    Me.m_controlGroupController = Nothing
    Me.m_labelMode = False

    ' For example, "100,22" splits into 100 and 22, giving a Size of 100 by 22. The minimum size
    ' "0,22" is handled the same way.
    Me.Size = New Size(CInt(C_DefaultSize.Split(","C)(0)), CInt(C_DefaultSize.Split(","C)(1)))
    Me.MinimumSize = New Size(CInt(C_DefaultMinimumSize.Split(","C)(0)), CInt(C_DefaultMinimumSize.Split(","C)(1)))
    ' "3,1,3,1" gives left 3, top 1, right 3, bottom 1 in Padding's constructor order.
    Me.Margin = New Padding(CInt(C_DefaultMargin.Split(","C)(0)),
                            CInt(C_DefaultMargin.Split(","C)(1)),
                            CInt(C_DefaultMargin.Split(","C)(2)),
                            CInt(C_DefaultMargin.Split(","C)(3)))
    ' "DropDownList" parses to ComboBoxStyle.DropDownList, which the DropDownStyle setter turns
    ' into TextEditStyles.HideTextEditor.
    Me.DropDownStyle = CType([Enum].Parse(GetType(Windows.Forms.ComboBoxStyle), C_DefaultDropDownStyle), Windows.Forms.ComboBoxStyle)
    ' CType turns the string "True" into the Boolean True.
    Me.EnterMoveNextControl = CType(C_EnterMoveNextControl, Boolean)

    Me.DialogOnError = CType(C_DialogOnError, Boolean)

  End Sub
#End Region

#Region "Errhandeling comboboxedit of datanavigator"

  ''' <summary>
  ''' Each time the control is entered, EeException.ClearException is called before any new
  ''' validation runs.
  ''' </summary>
  Private Sub CheckedComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Me.Enter
    EeException.ClearException()
  End Sub
  ''' <summary>
  ''' The invalid-value event args and the DialogOnError flag are passed to EcGlobals.SetErrorText.
  ''' </summary>
  Private Sub CheckedComboBoxEdit_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs) Handles Me.InvalidValue
    EcGlobals.SetErrorText(e, Me.DialogOnError)
  End Sub

#End Region

#Region " DefaultValue "

  Private m_defaultValue As Object
  Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
    Get
      Return Me.m_defaultValue
    End Get
    Set(value As Object)
      Me.m_defaultValue = value
    End Set
  End Property
  ''' <summary>
  ''' Only in the designer, every edit value change is copied into DefaultValue, so the value chosen
  ''' at design time is the one SetDefault restores at run time.
  ''' </summary>
  Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles Me.EditValueChanged
    If Me.DesignMode Then
      Me.DefaultValue = Me.EditValue
    End If
  End Sub

#End Region

  ''' <summary>
  ''' Puts DefaultValue back as the edit value, clears any error text and refreshes the display of
  ''' the new value.
  ''' </summary>
  Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
    Me.EditValue = Me.DefaultValue
    Me.ErrorText = String.Empty
    Me.RefreshEditValue()
  End Sub

  Protected Overrides Sub OnGotFocus(e As EventArgs)
    ' FunctionKeysManager is told about the focus change before the base class raises its own
    ' focus handling.
    FunctionKeysManager.Instance.ReceivedFocus(Me)
    MyBase.OnGotFocus(e)
  End Sub

End Class
End Namespace
