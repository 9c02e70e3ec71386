' Wraps the DevExpress date editor with project defaults and extra behaviour. The constructor
' parses the C_ string constants into size, margin, mask and key settings, and the same constants
' feed the DefaultValue attributes so the designer only serializes changed values. LabelMode saves
' the editor's border, tab stop, button and null-text settings in the m_lm fields before turning
' it into a bold read-only label, and restores them when switched off. Because the setter skips
' repeated values, the two states always alternate. Mandatory fields are checked in the Validating
' handler, and invalid input gets its error text from EcGlobals.SetErrorText. A focus flag set in
' OnGotFocus and cleared in the Click handler makes the first click after focusing select all
' text.
Option Infer On
Option Explicit On
Option Strict On

Imports System.ComponentModel

Namespace EasyControls
  <ToolboxItem(True)> <ToolboxBitmap(GetType(DevExpress.XtraEditors.DateEdit))>
  Partial Public Class DateEdit
    Inherits DevExpress.XtraEditors.DateEdit
    Implements UcDefaultInterface
    Implements UcConstantsInterface
    Implements UcLabelModeInterface

    ''' <summary>
    ''' Defaults are kept as strings so one constant can serve both the DefaultValue attribute and
    ''' the constructor. Parts are comma-separated, so "100,22" splits into width 100 and height 22.
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    ''' <summary>
    ''' The four parts go to Padding in the order left, top, right, bottom, giving 3 left and right
    ''' and 1 top and bottom.
    ''' </summary>
    Private Const C_DefaultMargin As String = "3,1,3,1"
    Private Const C_EnterMoveNextControl As String = "True"
    Private Const C_Mandatory As String = "False"
    Private Const C_AllowMouseWheel As String = "False"

    ''' <summary>
    ''' Set when the control gains focus and cleared on every Click, so only the first click after
    ''' gaining focus selects all text.
    ''' </summary>
    Private m_gotFocusBeforeClick As Boolean

    Private m_controlGroupController As ucControlGroupController
    Private m_mandatoryField As Boolean
    Private m_labelMode As Boolean
    Private m_labelFont As Font
    Private Const C_DialogOnError As String = "False"

    ''' <summary>
    ''' Values captured when label mode is switched on and written back when it is switched off;
    ''' they hold meaningful values only after LabelMode has been True once.
    ''' </summary>
    Private m_lmBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
    Private m_lmTabStop As Boolean
    Private m_lmButtonVisible As Boolean
    Private m_lmNullText As String

    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), "False")>
    Public Property AllowMouseWheel() As Boolean
      Get
        Return Properties.AllowMouseWheel
      End Get
      Set(value As Boolean)
        Properties.AllowMouseWheel = value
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
      Set(value As ucControlGroupController)
        ' Keeps group membership in step with the field. Setting Nothing leaves the current group,
        ' and switching groups removes the control from the old one before adding it to the new.
        ' Reassigning the same controller neither removes nor re-adds.
        If value Is Nothing Then
          If m_controlGroupController IsNot Nothing Then m_controlGroupController.Remove(Me)
        Else
          If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then m_controlGroupController.Remove(Me)
          If m_controlGroupController IsNot value Then value.Add(Me)
        End If

        m_controlGroupController = value
      End Set
    End Property

    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), C_Mandatory)>
    Public Property MandatoryField() As Boolean
      Get
        Return m_mandatoryField
      End Get
      Set(value As Boolean)
        m_mandatoryField = value
        ' A blue simple border marks mandatory fields. Clearing the flag sets the default border
        ' style and an empty colour, not whatever border was there before.
        If m_mandatoryField Then
          Properties.Appearance.BorderColor = System.Drawing.Color.Blue
          Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Else
          Properties.Appearance.BorderColor = System.Drawing.Color.Empty
          Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        End If
      End Set
    End Property
    Private m_dialogOnError As Boolean
    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), "false")>
    <Browsable(False)>
    Public Property LabelMode() As Boolean Implements UcLabelModeInterface.LabelMode
      Get
        Return m_labelMode
      End Get
      Set(value As Boolean)
        '---------------------------------------------------
        ' Instellen van LabelMode van edit control.
        '---------------------------------------------------
        If m_labelMode = value Then
          Exit Property
        End If
        m_labelMode = value
        ' Layout is suspended so the many appearance changes below are applied in one pass at
        ' ResumeLayout.
        SuspendLayout()

        If m_labelMode Then
          ' Zet alle properties vast
          m_lmBorderStyle = Properties.BorderStyle
          m_lmTabStop = TabStop
          ' Buttons(0) is the first editor button; this code expects at least one button to exist.
          m_lmButtonVisible = Properties.Buttons(0).Visible
          m_lmNullText = Properties.NullText

          ' Zet de AppearanceReadOnly max op true
          Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
          Properties.AppearanceReadOnly.BorderColor = System.Drawing.Color.Transparent
          Properties.AppearanceReadOnly.Options.UseBorderColor = True
          ' A bold copy of the read-only font is kept in m_labelFont so that leaving label mode
          ' can dispose it.
          m_labelFont = New System.Drawing.Font(Properties.AppearanceReadOnly.Font, System.Drawing.FontStyle.Bold)
          Properties.AppearanceReadOnly.Font = m_labelFont
          BackColor = System.Drawing.Color.Transparent
          Properties.ReadOnly = True
          Properties.AppearanceFocused.Options.UseBackColor = False
          TabStop = False
          Properties.Buttons(0).Visible = False
          ' Empty null text keeps an empty label from showing placeholder text.
          Properties.NullText = ""
        Else
          '---------------------------------------------------
          ' Zet de waarden van de edit-control terug
          '---------------------------------------------------
          Properties.ReadOnly = False
          ' Resetting AppearanceReadOnly to an empty appearance discards the transparent border
          ' and bold font set in label mode, instead of restoring an earlier read-only appearance.
          Properties.AppearanceReadOnly.Assign(New DevExpress.Utils.AppearanceObject(DevExpress.Utils.AppearanceDefault.Empty))
          If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
          Properties.BorderStyle = m_lmBorderStyle
          ' The focused back colour is used again only when one has actually been set.
          Properties.AppearanceFocused.Options.UseBackColor = Properties.AppearanceFocused.BackColor <> System.Drawing.Color.Empty
          TabStop = m_lmTabStop
          Properties.Buttons(0).Visible = m_lmButtonVisible
          BackColor = System.Drawing.Color.Empty
          Properties.NullText = m_lmNullText
        End If

        ResumeLayout()
      End Set
    End Property

    <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
    Public Shadows Property EnterMoveNextControl() As Boolean
      Get
        Return MyBase.EnterMoveNextControl
      End Get
      Set(value As Boolean)
        MyBase.EnterMoveNextControl = value
      End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultSize)>
    Public Shadows Property Size() As System.Drawing.Size
      Get
        Return MyBase.Size
      End Get
      Set(value As System.Drawing.Size)
        MyBase.Size = value
      End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultMinimumSize)>
    Public Shadows Property MinimumSize() As System.Drawing.Size
      Get
        Return MyBase.MinimumSize
      End Get
      Set(value As System.Drawing.Size)
        MyBase.MinimumSize = value
      End Set
    End Property

    <DefaultValue(GetType(Padding), C_DefaultMargin)>
    Public Shadows Property Margin() As Padding
      Get
        Return MyBase.Margin
      End Get
      Set(value As Padding)
        MyBase.Margin = value
      End Set
    End Property

    ''' <summary>
    ''' Geef aan of de datum geldig is als waarde van een DateTime
    ''' </summary>
    ''' <remarks>Als het veld op Verplicht staat dan mag de datum niet leeg zijn, anders mag hij wel leeg zijn.</remarks>
    Public ReadOnly Property HasValidDate() As Boolean
      Get
        ' Nothing counts as valid only for optional fields. Otherwise the value must be a Date
        ' within the editor's MinValue to MaxValue range; a date one day before MinValue gives
        ' False.
        If Me.EditValue Is Nothing Then Return Not Me.MandatoryField
        If Not TypeOf Me.EditValue Is Date Then Return False
        If Me.DateTime < Me.Properties.MinValue Then Return False
        If Me.DateTime > Me.Properties.MaxValue Then Return False
        Return True
      End Get
    End Property

    ''' <summary>
    ''' Geef aan of de datum geldig is als waarde van een SQLDateTime
    ''' </summary>
    ''' <remarks>Als het veld op Verplicht staat dan mag de datum niet leeg zijn, anders mag hij wel leeg zijn.</remarks>
    Public ReadOnly Property HasValidSqlDate() As Boolean
      Get
        ' Nothing or any non-Date value yields False whatever MandatoryField says. The range
        ' checked is that of SQL Server datetime, not the editor's own limits.
        If Not TypeOf Me.EditValue Is Date Then Return False
        If Me.DateTime < System.Data.SqlTypes.SqlDateTime.MinValue Then Return False
        If Me.DateTime > System.Data.SqlTypes.SqlDateTime.MaxValue Then Return False
        Return True
      End Get
    End Property

    ''' <summary>
    ''' Gebruik de Nullable datum in plaats van DateTime.MinValue, Nothing ipv DateTime.MinValue.
    ''' </summary>
    ''' <remarks>Functie gemaakt zodat bij het instellen van de datum DateTime.MinValue gebruikt kan worden voor een lege selectie.</remarks>
    Public Property [DateTimeNullable]() As Date?
      Get
        ' Date.MinValue is the empty marker in both directions: the getter maps it to Nothing and
        ' the setter writes it for Nothing. A real date equal to Date.MinValue therefore reads
        ' back as Nothing.
        If Me.DateTime = Date.MinValue Then Return Nothing
        Return Me.DateTime
      End Get
      Set(value As Date?)
        If value.HasValue Then
          Me.DateTime = value.Value
        Else
          Me.DateTime = Date.MinValue
        End If
      End Set
    End Property

    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), C_DialogOnError)>
    Public Property DialogOnError() As Boolean
      Get
        Return m_dialogOnError
      End Get
      Set(value As Boolean)
        m_dialogOnError = value
      End Set
    End Property

    Public Sub New()

      ' Initialiseer
      m_gotFocusBeforeClick = False
      m_controlGroupController = Nothing
      m_labelMode = False

      ' Set standaard propertiesvia constanten
      Me.Size = New Size(CInt(C_DefaultSize.Split(","c)(0)), CInt(C_DefaultSize.Split(","c)(1)))
      Me.MinimumSize = New Size(CInt(C_DefaultMinimumSize.Split(","c)(0)), CInt(C_DefaultMinimumSize.Split(","c)(1)))
      Me.Margin = New Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))
      ' The DateTimeAdvancingCaret mask moves the caret on to the next date part once the current
      ' one is complete.
      Me.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
      ' Keys.None as CloseUpKey leaves no keyboard shortcut for toggling the calendar popup.
      Me.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.None)

      ' Instellen dat Enter verwijst naar het volgende besturingselement.
      Me.EnterMoveNextControl = CBool(C_EnterMoveNextControl)
      Me.AllowMouseWheel = CBool(C_AllowMouseWheel)

      DialogOnError = CBool(C_DialogOnError)
    End Sub

    Private Sub DateEdit_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles Me.CustomDisplayText
      ' A value that is missing, DBNull, earlier than the start of 1900 or equal to Date.MinValue
      ' displays as empty text; other values keep the editor's formatted text.
      If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse CDate(e.Value) < New Date(1900, 1, 1) OrElse CDate(e.Value) = Date.MinValue Then
        e.DisplayText = ""
      ElseIf CDate(e.Value) = System.Data.SqlTypes.SqlDateTime.MinValue Then
        e.DisplayText = ""
      End If
    End Sub

    Private Sub DateEdit_Enter(sender As Object, e As System.EventArgs) Handles Me.Enter
      EasyException.EeException.ClearException() ' Verwijder de error als je in het veld komt.
    End Sub

    Private Sub DateEdit_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles Me.InvalidValue
      ' Error text comes from EcGlobals.SetErrorText, which also shows a dialog when DialogOnError
      ' is True.
      EcGlobals.SetErrorText(e, DialogOnError)
    End Sub

    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Dim ctrl As DateEdit = CType(sender, DateEdit)
      If e.KeyCode = Keys.Back Then ' backspace pressed
        ' Controleer dat er niet wordt achteruit gestapt van achter een punt of dubbele punt.
        Dim selectedNumber As Integer
        ' This case applies only when the caret is not at the start and the selection parses as an
        ' integer of 1 or less, such as "0" or "01". Backspace is then swallowed, and the caret
        ' moves one position left with the selection cleared. Any other case is left to the
        ' editor.
        If ctrl.SelectionStart > 0 AndAlso ctrl.SelectedText.Length > 0 AndAlso Integer.TryParse(ctrl.SelectedText, selectedNumber) AndAlso selectedNumber <= 1 Then
          ctrl.SelectionStart = ctrl.SelectionStart - 1
          ctrl.SelectionLength = 0
          e.Handled = True
        End If
      ElseIf e.KeyCode = Keys.Enter Then
        ' Marking the value as modified makes DoValidate treat it as changed. Enter forces this
        ' only when ValidateOnEnterKey and CausesValidation are both set.
        If Properties.ValidateOnEnterKey AndAlso ctrl.CausesValidation Then
          ctrl.IsModified = True
          ctrl.DoValidate()
        End If
      End If
    End Sub

#Region "IDefault"

    Private m_defaultValue As Object
    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Object), Nothing)>
    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
      Get
        Return m_defaultValue
      End Get
      Set(value As Object)
        m_defaultValue = value
      End Set
    End Property

    Private Sub ctrlEditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EditValueChanged
      ' At design time every value entered in the editor becomes the DefaultValue, which
      ' SetDefault later restores at run time.
      If Me.DesignMode Then DefaultValue = EditValue
    End Sub

    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
      ' Restores the captured default and clears any error text left by earlier validation.
      EditValue = DefaultValue
      ErrorText = String.Empty
    End Sub

#End Region

    Private Sub DateEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
      ' Only a selectable mandatory field is checked. An empty value (Nothing or DBNull) cancels
      ' validation, which keeps focus in the field, and sets the error text.
      If Me.CanSelect AndAlso MandatoryField Then
        If Me.EditValue Is Nothing OrElse DBNull.Value.Equals(Me.EditValue) Then
          e.Cancel = True
          Me.ErrorText = "Dit is een verplicht veld."
        End If
      End If
    End Sub

#Region "IConstants"

    <ParenthesizePropertyName(True)>
    Public Property ConstantsColumn As String Implements UcConstantsInterface.ConstantsColumn

    <ParenthesizePropertyName(True)>
    Public Property ConstantsController As UcBaseConstantsController Implements UcConstantsInterface.ConstantsController

    <ParenthesizePropertyName(True)>
    Public Property ConstantsTable As String Implements UcConstantsInterface.ConstantsTable

#End Region

    Private Sub DateEdit_Spin(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.SpinEventArgs) Handles Me.Spin
      ' Marking every spin as handled stops spin requests from changing the date.
      e.Handled = True
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
      ' The flag is set before the base class raises its focus handling, so the Click that follows
      ' can see it.
      m_gotFocusBeforeClick = True
      Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)

      MyBase.OnGotFocus(e)
    End Sub

    Private Sub DateEdit_Click(sender As Object, e As EventArgs) Handles Me.Click
      If m_gotFocusBeforeClick = True Then
        ' Selecteer alles
        SelectAll()
      End If
      ' Cleared after every click so later clicks place the caret normally.
      m_gotFocusBeforeClick = False
    End Sub

  End Class
End Namespace
