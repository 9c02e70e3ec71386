' Extends the DevExpress button editor with designer defaults, masking options, a mandatory-field
' border and membership in a control group controller. The defaults live as strings in constants.
' The constructor applies them through the control's own properties, so the DefaultValue
' attributes and the starting state agree. Changing MaxLength, MaxDecimals, MinValue, MaxValue or
' DisplayFormat re-runs SetRegularExpression, which hands the current format settings and the
' editor's Mask and DisplayFormat objects to a shared helper in Globals. Entering the control
' clears a shared exception state, invalid input is passed to a shared error-text helper, and
' focus is reported to FunctionKeysManager. SetDefault restores EditValue from DefaultValue, which
' the designer captures when a child control is removed.
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Utils
Imports System.ComponentModel
Imports EcGlobals = Prinevia.EasyCore.Globals
Imports Prinevia.EasyCore.EasyException
Imports DevExpress.XtraEditors.Repository
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' Class voor Button Edit met date en meerdere mask methodes
''' </summary>
''' <remarks></remarks>
<ToolboxBitmap(GetType(DevExpress.XtraEditors.ButtonEdit))>
<ToolboxItem(True)>
Public Class ButtonEdit
	Inherits DevExpress.XtraEditors.ButtonEdit
	Implements UcDefaultInterface

#Region "Members"
	''' <summary>
	''' Parsed in the constructor by splitting on commas: "100,22" gives width 100 and height 22.
	''' </summary>
	Private Const C_DefaultSize As String = "100,22"
	Private Const C_DefaultMinimumSize As String = "0,22"
	''' <summary>
	''' Order is left, top, right, bottom, so "3,1,3,1" becomes a Padding of 3 left, 1 top, 3 right
	''' and 1 bottom.
	''' </summary>
	Private Const C_DefaultMargin As String = "3,1,3,1"

	''' <summary>
	''' These strings feed both the DefaultValue attributes and the constructor, where VB converts
	''' them implicitly to Boolean, Double or Integer.
	''' </summary>
	Private Const C_EnterMoveNextControl As String = "True"
    Private Const C_Mandatory As String = "False"
	Private Const C_MinValue As String = "0"
	Private Const C_MaxValue As String = "0"
    Private Const C_UseMinMax As String = "False"


    Private m_mandatoryField As Boolean
	Private m_minValue As Double
	Private m_maxValue As Double
	Private m_useMinMax As Boolean
	Private m_maxDecimals As Integer
	Private m_displayFormat As EcGlobals.EcDisplayFormat

	Private Const C_MaxLength As String = "0"
	Private Const C_MaxDecimals As String = "2"
    Private Const C_DisplayFormat As String = "Geen"

	''' <summary>
	''' Filled at design time from EditValue when a child control is removed, and written back by
	''' SetDefault.
	''' </summary>
	Private m_defaultValue As Object
	Private m_controlGroupController As ucControlGroupController

	Private Const C_DialogOnError As String = "False"
	Private m_dialogOnError As Boolean
#End Region

#Region "INTERFACE UCDEFAULTINTERFACE"
	Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
		Get
			Return m_defaultValue
		End Get
		Set
			m_defaultValue = Value
		End Set
	End Property

#End Region

#Region "GROUPCONTROLLER"
	<ParenthesizePropertyName(True)>
	Public Property ControlGroupController() As ucControlGroupController
		Get
			Return m_controlGroupController
		End Get
		Set(ByVal value As ucControlGroupController)
			' Nothing removes this control from the current controller. A new controller gets Add,
			' and a different previous one gets Remove.
			If value Is Nothing Then
				If m_controlGroupController IsNot Nothing Then
					m_controlGroupController.Remove(Me)
				End If
			Else
				If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
					m_controlGroupController.Remove(Me)
				End If
				If m_controlGroupController IsNot value Then value.Add(Me)
			End If

			m_controlGroupController = value
		End Set
	End Property

#End Region


#Region "PROPERTIES"

	''' <summary>
	''' Passes straight through to the base property; it is redeclared only to attach a designer
	''' default of True.
	''' </summary>
	<DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
	Public Overloads Property EnterMoveNextControl As Boolean
		Get
			Return MyBase.EnterMoveNextControl
		End Get

		Set(ByVal Value As Boolean)
			MyBase.EnterMoveNextControl = Value
		End Set
	End Property

	<DefaultValue(GetType(Size), C_DefaultSize)>
	Public Overloads Property Size As Size
		Get
			Return MyBase.Size
		End Get
		Set(ByVal Value As Size)
			MyBase.Size = Value
		End Set
	End Property

  <DefaultValue(GetType(Size), C_DefaultMinimumSize)>
  Public Overloads Property MinimumSize As System.Drawing.Size
    Get
      Return MyBase.MinimumSize
    End Get
    Set(ByVal Value As System.Drawing.Size)
      MyBase.MinimumSize = Value
    End Set
  End Property


  <DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)>
  Public Overloads Property Margin As Padding
		Get
			Return MyBase.Margin
		End Get
		Set(ByVal Value As Padding)
			MyBase.Margin = Value
		End Set
	End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Boolean), C_Mandatory)>
  Property MandatoryField As Boolean
    Get
      Return m_mandatoryField
    End Get
    Set(ByVal Value As Boolean)
      m_mandatoryField = Value

      ' A mandatory field gets a blue, simple border; clearing the flag returns to an empty border
      ' colour and the default border style.
      If m_mandatoryField = True Then
        Properties.Appearance.BorderColor = Color.Blue
        Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
      Else
        Properties.Appearance.BorderColor = Nothing
        Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
      End If

    End Set
  End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Double), C_MinValue)>
  Public Property MinValue As Double
    Get
      Return m_minValue
    End Get
    Set
      m_minValue = Value
      SetRegularExpression()
    End Set
  End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Double), C_MaxValue)>
  Public Property MaxValue As Double
    Get
      Return m_maxValue
    End Get
    Set
      m_maxValue = Value
      SetRegularExpression()
    End Set
  End Property

  ''' <summary>
  ''' Only stored; unlike MinValue and MaxValue, setting it does not re-run SetRegularExpression.
  ''' </summary>
  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Boolean), C_UseMinMax)>
  Property UseMinMax As Boolean
    Get
      Return m_useMinMax
    End Get
    Set(ByVal Value As Boolean)
      m_useMinMax = Value
    End Set
  End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Integer), C_MaxLength)>
  Public Overloads Property MaxLength As Integer
    Get
      Return Properties.MaxLength
    End Get
    Set
      ' The length is kept on the editor's Properties rather than in a field, so
      ' SetRegularExpression reads it back through the getter.
      Properties.MaxLength = Value
      SetRegularExpression()
    End Set
  End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Integer), C_MaxDecimals)>
  Public Property MaxDecimals As Integer
    Get
      Return m_maxDecimals
    End Get
    Set
      m_maxDecimals = Value
      SetRegularExpression()
    End Set
  End Property


  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat)>
  Public Property DisplayFormat As EcGlobals.EcDisplayFormat
    Get
      Return m_displayFormat
    End Get
    Set
      ' Only a switch from another format to Geen passes True to clear the current expression;
      ' every other change, including Geen to Geen, passes False.
      If m_displayFormat <> EcGlobals.EcDisplayFormat.Geen AndAlso Value = EcGlobals.EcDisplayFormat.Geen Then
        m_displayFormat = Value
        SetRegularExpression(True)
      Else
        m_displayFormat = Value
        SetRegularExpression()
      End If
    End Set
  End Property

  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Boolean), C_DialogOnError)>
  Public Property DialogOnError As Boolean
    Get
      Return m_dialogOnError
    End Get
    Set(ByVal Value As Boolean)
      m_dialogOnError = Value
    End Set
  End Property

#End Region

#Region "OVERRIDES"
	Public Sub New()
    MyBase.New()

    m_controlGroupController = Nothing

    ' Defaults
    Size = New Size(CInt(C_DefaultSize.Split(","c)(0)), CInt(C_DefaultSize.Split(","c)(1)))
    MinimumSize = New System.Drawing.Size(CInt(C_DefaultMinimumSize.Split(","c)(0)), CInt(C_DefaultMinimumSize.Split(","c)(1)))
    Margin = New Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))
    EnterMoveNextControl = C_EnterMoveNextControl
    MandatoryField = C_Mandatory
    MinValue = C_MinValue
    MaxValue = C_MaxValue
    UseMinMax = C_UseMinMax
    MaxLength = C_MaxLength
    MaxDecimals = C_MaxDecimals
    ' Enum.Parse turns the constant's name into the matching EcDisplayFormat member, as the enum
    ' has no implicit conversion from String.
    DisplayFormat = [Enum].Parse(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat)

    DialogOnError = C_DialogOnError

  End Sub

  'Format en Mask bepalen
  Private Sub SetRegularExpression(Optional clearRegularExpression As Boolean = False)
    ' MaxLength and MaxDecimals are passed with the current format, together with the editor's
    ' Mask and DisplayFormat objects. Any change the helper makes to those objects lands directly
    ' on this control.
    EcGlobals.SetRegularExpression(m_displayFormat, MaxLength, MaxDecimals, Properties.Mask, Properties.DisplayFormat, clearRegularExpression)
  End Sub


  Private Sub ButtonEdit_Enter(sender As Object, e As EventArgs) Handles Me.Enter
    ' Runs whenever the control is entered, so exception state left by a previously edited control
    ' is cleared.
    EeException.ClearException()
  End Sub


  Private Sub ButtonEdit_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles Me.InvalidValue
    ' DialogOnError is passed along with the event arguments, so the shared helper receives this
    ' control's setting.
    EcGlobals.SetErrorText(e, DialogOnError)
  End Sub

  Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
    EditValue = DefaultValue
    ' Clears any error text left from earlier validation along with the value.
    ErrorText = String.Empty
  End Sub

#End Region

#Region "ControlRemoved"

  Private Sub ButtonEdit_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
    ' Only in the designer: the value shown at design time is captured as the default that
    ' SetDefault later restores.
    If Me.DesignMode Then
      DefaultValue = EditValue
    End If
  End Sub

#End Region

#Region "FunctionKeysManager"

  Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
    ' The manager is told before the base call raises GotFocus, so GotFocus handlers run after
    ' this control is registered as focused.
    FunctionKeysManager.Instance.ReceivedFocus(Me)
    MyBase.OnGotFocus(e)
  End Sub

#End Region

End Class
End Namespace
