' Extends the DevExpress check box with label mode, Enter-key navigation, suppression of the focus
' highlight, default values, binding metadata and event registration flags. The constructor
' records the original focused appearance before setting NoSelectionHighlite to True, so that
' turning highlighting back on can restore it. The EditValue setter coerces values to the type of
' ValueChecked. In the designer, every value change writes Checked into DefaultValue, which
' SetDefault reapplies at run time. LabelMode makes the box read-only and transparent and takes it
' out of the tab order, keeping the previous TabStop so it can be restored.
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.Utils

Namespace EasyControls
''' <summary>
''' Class voor Standaard Checkboxes
''' </summary>
<ToolboxBitmap(GetType(DevExpress.XtraEditors.CheckEdit))>
<ToolboxItem(True)>
Public Class CheckEdit
  Inherits DevExpress.XtraEditors.CheckEdit
  Implements UcEventRegistrationInterface
  Implements UcDefaultInterface
  Implements UcBindingInterface
  Implements UcLabelModeInterface

#Region "Members"

  'MAIN LAYOUT
  Private m_defaultSelectionBackColor As Color
  ''' <summary>
  ''' Together with m_defaultSelectionBackColor, this holds the focused appearance as it was before
  ''' the constructor applied NoSelectionHighlite.
  ''' </summary>
  Private m_defaultUseSelectionBackColor As Boolean

  Private Const C_DefaultMinimumSize As String = "0,22"
  Private Const C_DefaultMargin As String = "3,1,3,1"

  Private Const C_EnterMoveNextControl As String = "True"

	''' <summary>
	''' Read by the KeyDown handler; this class moves focus itself instead of using the base
	''' editor's setting.
	''' </summary>
	Private m_EnterMoveNextControl As Boolean

	Private m_controlGroupController As ucControlGroupController
  Private m_labelMode As Boolean
  Private m_noSelectionHighLite As Boolean

  Private m_defaultValue As Object
  Private _BindingField As String
  Private _BindingSource As System.Windows.Forms.BindingSource

#End Region

#Region "GROUPCONTROLLER"
  <ParenthesizePropertyName(True)>
  Public Property ControlGroupController() As ucControlGroupController
    Get
      Return m_controlGroupController
    End Get
    Set(ByVal value As ucControlGroupController)
      ' Nothing unregisters this box from its current controller. A new controller gets Add, and a
      ' different previous one gets Remove first.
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

  <Browsable(False)>
  <ParenthesizePropertyName(True)>
  <DefaultValue(GetType(Boolean), "false")>
  Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
    Get
      Return m_labelMode
    End Get
    Set(ByVal value As Boolean)

      ' The inequality check means the false branch only runs after a true transition, so
      ' savedTabStop is always written before it is restored.
      If m_labelMode <> value Then
        m_labelMode = value

        SuspendLayout()
        ' A Static local in an instance method keeps its value per instance between calls. Here it
        ' holds the TabStop from before label mode.
        Static savedTabStop As Boolean

        If m_labelMode = True Then
          savedTabStop = TabStop
          BackColor = Color.Transparent
          Properties.ReadOnly = True
          Properties.AppearanceFocused.Options.UseBackColor = False
          TabStop = False
        Else
          Properties.ReadOnly = False
          ' Leaving label mode replaces the read-only appearance with an empty one.
          Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
          ' Focused back colour is used only when one is set; an empty Color turns UseBackColor
          ' off.
          Properties.AppearanceFocused.Options.UseBackColor = Not (Properties.AppearanceFocused.BackColor = Nothing)
          TabStop = savedTabStop
          BackColor = Nothing
        End If

        ResumeLayout()
      End If
    End Set
  End Property

  <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
  Public Property EnterMoveNextControl As Boolean
    Get
      Return m_EnterMoveNextControl
    End Get
    Set(ByVal value As Boolean)
      m_EnterMoveNextControl = value
    End Set
  End Property

  <ParenthesizePropertyName(True)>
  Property NoSelectionHighlite As Boolean
    Get
      Return m_noSelectionHighLite
    End Get
    Set(ByVal Value As Boolean)
      m_noSelectionHighLite = Value
      ' True makes the focused back colour equal the current BackColor, so gaining focus shows no
      ' visible highlight.
      If Value Then
        Properties.AppearanceFocused.BackColor = BackColor
        Properties.AppearanceFocused.Options.UseBackColor = True
      Else
        ' False restores the appearance recorded in the constructor.
        Properties.AppearanceFocused.BackColor = m_defaultSelectionBackColor
        Properties.AppearanceFocused.Options.UseBackColor = m_defaultUseSelectionBackColor
      End If
    End Set
  End Property


  <DefaultValue(GetType(System.Drawing.Size), C_DefaultMinimumSize)>
  Shadows Property MinimumSize As System.Drawing.Size
    Get
      Return MyBase.MinimumSize
    End Get
    Set(ByVal Value As System.Drawing.Size)
      MyBase.MinimumSize = Value
    End Set
  End Property

  <DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)>
  Shadows Property Margin As Padding
    Get
      Return MyBase.Margin
    End Get
    Set(value As Padding)
      MyBase.Margin = value
    End Set
  End Property

  ''' <summary>
  ''' Declared with Shadows, so the coercion below applies only when code uses this class's type and
  ''' not the base editor type.
  ''' </summary>
  Shadows Property EditValue As Object
    Get
      Return MyBase.EditValue
    End Get
    Set(ByVal value As Object)
          ' Only values of ValueChecked's type are accepted. For example, with Boolean values a
          ' string "1" falls back to DefaultValue (a Boolean DefaultValue selects ValueChecked or
          ' ValueUnchecked), and if that is of another type, to ValueUnchecked.
          If value IsNot Nothing AndAlso Properties.ValueChecked.GetType Is value.GetType Then
        MyBase.EditValue = value
          ElseIf DefaultValue IsNot Nothing AndAlso Properties.ValueChecked.GetType Is DefaultValue.GetType Then
            MyBase.EditValue = DefaultValue
          ElseIf TypeOf DefaultValue Is Boolean Then
            MyBase.EditValue = If(CBool(DefaultValue), Properties.ValueChecked, Properties.ValueUnchecked)
          Else
            MyBase.EditValue = Properties.ValueUnchecked
          End If

      ' At design time, the Boolean Checked state becomes the default. With ValueChecked = 1 and
      ' DefaultValue = True, SetDefault skips the type-match branch (Boolean is not Integer) and
      ' the Boolean branch stores 1.
      If Me.DesignMode Then
        DefaultValue = Me.Checked
      End If
    End Set
  End Property

#End Region

#Region "DEFAULT VALUE"
  Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
    Get
      Return m_defaultValue
    End Get
    Set(value As Object)
      m_defaultValue = value
    End Set
  End Property

  Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles Me.EditValueChanged
    ' Repeats the design-time capture for changes that do not go through the shadowed EditValue
    ' setter.
    If Me.DesignMode Then
      DefaultValue = Me.Checked
    End If
  End Sub

#End Region

  'Constructor & Destructor
  Public Sub New()
    MyBase.New()

    m_EnterMoveNextControl = True
    m_controlGroupController = Nothing
    m_labelMode = False
    m_noSelectionHighLite = False

    MinimumSize = New System.Drawing.Size(CInt(C_DefaultMinimumSize.Split(","c)(0)), CInt(C_DefaultMinimumSize.Split(","c)(1)))
    Margin = New Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))

    ' Must be read before NoSelectionHighlite = True below overwrites these appearance settings.
    m_defaultSelectionBackColor = Properties.AppearanceFocused.BackColor
    m_defaultUseSelectionBackColor = Properties.AppearanceFocused.Options.UseBackColor

    NoSelectionHighlite = True

  End Sub

  Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
    ' Goes through the shadowed setter, so a default of the wrong type is mapped to ValueChecked
    ' or ValueUnchecked.
    EditValue = DefaultValue
    ErrorText = String.Empty
  End Sub

  Private Sub CheckEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    ' Enter only moves focus when the box has a parent. SelectNextControl then goes forward
    ' through tab stops, including nested containers, and wraps at the end.
    If m_EnterMoveNextControl AndAlso
       Not Parent Is Nothing AndAlso
       e.KeyCode = Keys.Enter Then
      ' The top-level form is preferred so navigation can leave the immediate container; Parent is
      ' the fallback.
      If Not TopLevelControl Is Nothing Then
        TopLevelControl.SelectNextControl(Me, True, True, True, True)
      Else
        If Not Parent Is Nothing Then
          Parent.SelectNextControl(Me, True, True, True, True)
        End If
      End If
    End If
  End Sub

#Region "FunctionKeysManager"

  Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
    FunctionKeysManager.Instance.ReceivedFocus(Me)
    MyBase.OnGotFocus(e)
  End Sub

#End Region

#Region "INTERFACE UcBindingInterface"

  <ParenthesizePropertyName(True)>
  Property BindingField As String Implements UcBindingInterface.BindingField
    Get
      Return _BindingField
    End Get
    Set(value As String)
      _BindingField = value
    End Set
  End Property

  ''' <summary>
  ''' Always names EditValue, so bindings built from this interface go through the coercing setter.
  ''' </summary>
  ReadOnly Property BindingProperty As String Implements UcBindingInterface.BindingProperty
    Get
      Return "EditValue"
    End Get
  End Property


  <ParenthesizePropertyName(True)>
  Property BindingSource As BindingSource Implements UcBindingInterface.BindingSource
    Get
      Return _BindingSource
    End Get
    Set(value As BindingSource)
      _BindingSource = value
    End Set
  End Property


#End Region

#Region "INTERFACE UcEventRegistrationInterface"

  ReadOnly Property RegisterableEvents As UcEventRegistrationInterface.eRegisterableEvents Implements UcEventRegistrationInterface.RegisterableEvents
    Get
      ' The flags are combined with Or, so both OnEnter and OnGotFocus are offered for
      ' registration.
      Return UcEventRegistrationInterface.eRegisterableEvents.OnEnter Or UcEventRegistrationInterface.eRegisterableEvents.OnGotFocus
    End Get
  End Property

#End Region

End Class
End Namespace
