' Extends the DevExpress text editor with designer defaults, input rules and a read-only label
' mode. Display format, maximum length, decimals and filter string all go through
' SetRegularExpression, which rebuilds the editor's mask and display format in a shared helper
' whenever one of them changes. EditValue is shadowed so callers can get a typed zero or empty
' string instead of Nothing, and ParseEditValue converts typed input into the chosen unbound type.
' When the control is left, validation enforces mandatory fields and clamps numeric values to
' MinValue and MaxValue. In design mode, edit value and tab stop changes are captured as defaults
' that SetDefault later restores, and in label mode clicks on email or phone fields open a mailto
' or tel URI.
Imports Prinevia.Common
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Mask
Imports Prinevia.EasyCore.EasyException

Namespace EasyControls
''' <summary>
''' Shown in the designer toolbox with the base editor's bitmap; the four interfaces let shared
''' controllers handle defaults, constants, binding and label mode the same way for every control
''' that implements them.
''' </summary>
<System.ComponentModel.ToolboxItem(True), ToolboxBitmap(GetType(DevExpress.XtraEditors.TextEdit))>
Public Class TextEdit
    Inherits DevExpress.XtraEditors.TextEdit
    Implements UcDefaultInterface
    Implements UcConstantsInterface
    Implements UcBindingInterface
    Implements UcLabelModeInterface
    ''' <summary>
    ''' The constructor splits these layout constants on commas, and they are also the designer
    ''' DefaultValue strings, so both uses must keep the same comma-separated form; "3,1,3,1"
    ''' becomes Padding(3,1,3,1) in the order left, top, right, bottom.
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"

    ''' <summary>
    ''' Each string serves both as a DefaultValue attribute and as constructor input for CBool,
    ''' CDbl, CInt or Enum.Parse, so each must parse as its property's type; C_DisplayFormat must be
    ''' a member name of EcDisplayFormat or the constructor throws.
    ''' </summary>
    Private Const C_EnterMoveNextControl As String = "True"
    Private Const C_Mandatory As String = "False"
    Private Const C_MinValue As String = "0"
    Private Const C_MaxValue As String = "0"
    Private Const C_UseMinMax As String = "False"
    Private Const C_MaxLength As String = "0"
    Private Const C_MaxDecimals As String = "2"
    Private Const C_DisplayFormat As String = "Geen"
    Private Const C_FilterString As String = ""
    Private Const C_AllowMouseWheel As String = "False"

    Private m_mandatoryField As Boolean
    Private m_minValue As Double
    Private m_maxValue As Double
    Private m_useMinMax As Boolean
    Private m_maxDecimals As Int32
    ''' <summary>
    ''' Holds the enum's zero value until the constructor assigns the parsed default through the
    ''' DisplayFormat property.
    ''' </summary>
    Private m_displayFormat As EcGlobals.EcDisplayFormat
    Private m_filterstring As String = ""

    ''' <summary>
    ''' Set in OnGotFocus and cleared by the next Click, so only the click that brought focus
    ''' selects all text.
    ''' </summary>
    Private m_gotFocusBeforeClick As Boolean = False

    Private m_controlGroupController As ucControlGroupController = Nothing
    Private m_constantsController As UcBaseConstantsController = Nothing

    Private m_constantsTable As String = ""
    Private m_constantsColumn As String = ""
    ''' <summary>
    ''' When False, the EditValue getter replaces Nothing and DBNull with an empty string or a zero
    ''' that matches m_editValueUnboundType.
    ''' </summary>
    Private m_editvalueMayReturnNothing As Boolean = True

    ''' <summary>
    ''' Chooses both the type ParseEditValue converts typed text into and the type of the fallback
    ''' value the EditValue getter returns.
    ''' </summary>
    Public Enum EditValueTypes
        [Object]
        [Int]
        [String]
        [Double]
        [Decimal]
    End Enum

    Private m_editValueUnboundType As EditValueTypes = EditValueTypes.Object

    Private m_labelMode As Boolean = False
    ''' <summary>
    ''' Created each time label mode is switched on and disposed when it is switched off.
    ''' </summary>
    Private m_labelFont As Font

    Private Const C_DialogOnError As String = "False"
    ''' <summary>
    ''' Passed to EcGlobals.SetErrorText when the editor reports an invalid value.
    ''' </summary>
    Private m_dialogOnError As Boolean

    ''' <summary>
    ''' Filled in design mode by ctrlEditValueChanged and restored at runtime by SetDefault.
    ''' </summary>
    Private m_defaultValue As Object
    Private m_defaultTabStop As Boolean


    Private _BindingField As String
    Private _BindingSource As BindingSource
    ''' <summary>
    ''' Set only by MarkAsEmail and MarkAsPhonenumber; they decide the label-mode styling and what a
    ''' click does in label mode.
    ''' </summary>
    Private m_EmailControl As Boolean = False
    Private m_PhoneControl As Boolean = False

#Region "UcdesignInterface"
    Public Overridable ReadOnly Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Reads the shadowed EditValue, so with EditvalueMayReturnNothing False an empty string still
    ''' counts as empty but a fallback 0 does not; a DBNull value is also reported as not empty,
    ''' because it is neither Nothing nor a String.
    ''' </summary>
    Public ReadOnly Property IsEmpty As Boolean
        Get
            If EditValue Is Nothing Then Return True
            If TypeOf EditValue Is String AndAlso String.IsNullOrEmpty(CStr(EditValue)) Then Return True
            Return False
        End Get
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Keeps group membership in step with the property: the control leaves its old group
            ' before joining a new one, and assigning the same group again adds nothing, so the
            ' control is never added twice.
            If value Is Nothing Then
                If Not m_controlGroupController Is Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If Not m_controlGroupController Is Nothing AndAlso Not m_controlGroupController Is value Then
                    m_controlGroupController.Remove(Me)
                End If
                If Not m_controlGroupController Is value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsController As UcBaseConstantsController Implements UcConstantsInterface.ConstantsController
        Get
            Return m_constantsController
        End Get
        Set(ByVal value As UcBaseConstantsController)
            m_constantsController = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsTable As String Implements UcConstantsInterface.ConstantsTable
        Get
            Return m_constantsTable
        End Get
        Set(ByVal value As String)
            m_constantsTable = value
        End Set
    End Property
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property ConstantsColumn As String Implements UcConstantsInterface.ConstantsColumn
        Get
            Return m_constantsColumn
        End Get
        Set(ByVal value As String)
            m_constantsColumn = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Boolean), C_AllowMouseWheel)> _
    Public Property AllowMouseWheel As Boolean
        Get
            ' No own field; the value lives in Properties, so setting either side changes the
            ' other.
            Return Me.Properties.AllowMouseWheel
        End Get
        Set(ByVal value As Boolean)
            Me.Properties.AllowMouseWheel = value
        End Set
    End Property
#Region "EditValue Properties"

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Boolean), "True")> _
    Public Property EditvalueMayReturnNothing As Boolean
        Get
            Return m_editvalueMayReturnNothing
        End Get
        Set(value As Boolean)
            m_editvalueMayReturnNothing = value
        End Set
    End Property
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(EditValueTypes), "Object")> _
    Public Property EditValueUnboundType As EditValueTypes
        Get
            Return m_editValueUnboundType
        End Get
        Set(value As EditValueTypes)
            m_editValueUnboundType = value
        End Set
    End Property
    Public Shadows Property EditValue As Object
        Get
            ' With the flag True the base value passes through unchanged, DBNull included. With it
            ' False and no value, Int and Object yield Integer 0, String yields "", and both
            ' Double and Decimal yield the Double 0.0, not a Decimal.
            If m_editvalueMayReturnNothing Then
                Return MyBase.EditValue
            ElseIf MyBase.EditValue Is Nothing OrElse MyBase.EditValue Is DBNull.Value Then
                Select Case m_editValueUnboundType
                    Case EditValueTypes.String
                        Return ""
                    Case EditValueTypes.Double, EditValueTypes.Decimal
                        Return 0.0
                    Case Else
                        Return 0
                End Select
            Else
                Return MyBase.EditValue
            End If
        End Get
        Set(ByVal value As Object)
            ' The setter applies no conversion; only the getter substitutes fallback values.
            MyBase.EditValue = value
        End Set
    End Property
#End Region
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Boolean), "false")> _
    Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
        Get
            Return m_labelMode
        End Get
        Set(value As Boolean)
            ' VB Static locals in an instance property are kept per control, so each editor
            ' remembers its own border style and tab stop while it is in label mode.
            Static previousBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Static previousTabStop As Boolean
            ' Doing nothing when the value is unchanged keeps a second True from overwriting the
            ' saved border and tab stop with the label-mode ones.
            If m_labelMode <> value Then
                m_labelMode = value
                Me.SuspendLayout()
                If m_labelMode Then
                    'labelmode on
                    previousBorderStyle = Me.Properties.BorderStyle
                    previousTabStop = Me.TabStop
                    Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                    Me.Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                    Me.Properties.AppearanceReadOnly.Options.UseBorderColor = True

                    ' Email and phone fields get an underlined bold font and a hand cursor on both
                    ' the control and its inner MaskBox so they look clickable; other fields get a
                    ' bold font and the normal cursors.
                    If m_EmailControl OrElse m_PhoneControl Then
                        m_labelFont = New System.Drawing.Font(Me.Properties.AppearanceReadOnly.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                        Me.Properties.AppearanceReadOnly.Font = m_labelFont
                        Me.Cursor = Cursors.Hand
                        Me.MaskBox.Cursor = Cursors.Hand
                    Else
                        m_labelFont = New System.Drawing.Font(Me.Properties.AppearanceReadOnly.Font, System.Drawing.FontStyle.Bold)
                        Me.Properties.AppearanceReadOnly.Font = m_labelFont
                        Me.Cursor = Cursors.Default
                        Me.MaskBox.Cursor = Cursors.IBeam
                    End If
                    Me.BackColor = Color.Transparent
                    Me.Properties.ReadOnly = True
                    Me.Properties.AppearanceFocused.Options.UseBackColor = False
                    Me.TabStop = False
                    ' Puts the caret at the end with nothing selected, so the read-only text is
                    ' not shown highlighted.
                    Me.SelectionStart = Me.Text.Length
                    Me.SelectionLength = 0
                Else
                    'labelmode off
                    Me.Properties.ReadOnly = False
                    ' The read-only appearance is reset before the label font is disposed, so the
                    ' appearance no longer points to the disposed font.
                    Me.Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
                    If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                    Me.Properties.BorderStyle = previousBorderStyle
                    ' Focused back color is used again only when one has actually been set.
                    Me.Properties.AppearanceFocused.Options.UseBackColor = Not (Me.Properties.AppearanceFocused.BackColor = Nothing)
                    Me.TabStop = previousTabStop
                    Me.BackColor = System.Drawing.Color.Empty
                    Me.Cursor = Cursors.Default
                    Me.MaskBox.Cursor = Cursors.IBeam
                End If
                Me.ResumeLayout()
            End If
        End Set
    End Property

    ''' <summary>
    ''' This property and the Size, MinimumSize and Margin properties below are shadowed only to
    ''' attach designer DefaultValue attributes that match what the constructor sets.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Boolean), C_EnterMoveNextControl)> _
    Public Shadows Property EnterMoveNextControl As Boolean
        Get
            Return MyBase.EnterMoveNextControl
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnterMoveNextControl = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), C_DefaultSize)> _
    Public Shadows Property Size As System.Drawing.Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.Size = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), C_DefaultMinimumSize)> _
    Public Shadows Property MinimumSize As System.Drawing.Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Padding), C_DefaultMargin)> _
    Public Shadows Property Margin As System.Windows.Forms.Padding
        Get
            Return MyBase.Margin
        End Get
        Set(ByVal value As System.Windows.Forms.Padding)
            MyBase.Margin = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Boolean), C_Mandatory)> _
    Public Property MandatoryField As Boolean
        Get
            Return m_mandatoryField
        End Get
        Set(ByVal value As Boolean)
            m_mandatoryField = value
            ' Mandatory fields get a blue border in the Simple style; switching the flag off
            ' clears the color and sets the Office2003 style.
            If m_mandatoryField Then
                Me.Properties.Appearance.BorderColor = Color.Blue
                Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            Else
                Me.Properties.Appearance.BorderColor = Nothing
                Me.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Double), C_MinValue)> _
    Public Property MinValue As Double
        Get
            Return m_minValue
        End Get
        Set(ByVal value As Double)
            ' The mask is rebuilt as it is for the other input settings, but the limit itself is
            ' enforced only in OnValidating, and only when UseMinMax is on.
            m_minValue = value
            SetRegularExpression()
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(Double), C_MaxValue)> _
    Public Property MaxValue As Double
        Get
            Return m_maxValue
        End Get
        Set(ByVal value As Double)
            m_maxValue = value
            SetRegularExpression()
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(Boolean), C_UseMinMax)> _
    Public Property UseMinMax As Boolean
        Get
            Return m_useMinMax
        End Get
        Set(ByVal value As Boolean)
            ' Read only in OnValidating, where it turns on clamping for numeric display formats.
            m_useMinMax = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
    <System.ComponentModel.DefaultValue(GetType(Int32), C_MaxLength)> _
    Public Shadows Property MaxLength As Int32
        Get
            Return Me.Properties.MaxLength
        End Get
        Set(ByVal value As Int32)
            ' Stored in Properties.MaxLength, which SetRegularExpression reads back through this
            ' property.
            Me.Properties.MaxLength = value
            SetRegularExpression()
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(Int32), C_MaxDecimals)> _
    Public Property MaxDecimals As Int32
        Get
            Return m_maxDecimals
        End Get
        Set(ByVal value As Int32)
            m_maxDecimals = value
            SetRegularExpression()
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat)> _
    Public Property DisplayFormat As EcGlobals.EcDisplayFormat
        Get
            Return m_displayFormat
        End Get
        Set(ByVal value As EcGlobals.EcDisplayFormat)
            ' Clearing is requested only when a real format is replaced by EDFNone, so the helper
            ' can drop the old mask; any other change, including EDFNone to EDFNone, rebuilds
            ' without clearing.
            If (m_displayFormat <> EcGlobals.EcDisplayFormat.EDFNone) AndAlso (value = EcGlobals.EcDisplayFormat.EDFNone) Then
                m_displayFormat = value
                SetRegularExpression(True)
            Else
                m_displayFormat = value
                SetRegularExpression()
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(String), C_FilterString)> _
    Public Property FilterString As String
        Get
            Return m_filterstring
        End Get
        Set(ByVal value As String)
            ' As with DisplayFormat, clearing is requested only when a non-empty filter becomes
            ' empty.
            If (m_filterstring <> "") AndAlso (value = "") Then
                m_filterstring = value
                SetRegularExpression(True)
            Else
                m_filterstring = value
                SetRegularExpression()
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)> _
   <System.ComponentModel.DefaultValue(GetType(Boolean), C_DialogOnError)> _
    Public Shadows Property DialogOnError As Boolean
        Get
            Return m_dialogOnError
        End Get
        Set(ByVal value As Boolean)
            m_dialogOnError = value
        End Set
    End Property

    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
        Get
            Return m_defaultValue
        End Get
        Set(ByVal value As Object)
            m_defaultValue = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
     <System.ComponentModel.ParenthesizePropertyName(True)> _
     Public Property DefaultTabStop As Boolean
        Get
            Return m_defaultTabStop
        End Get
        Set(ByVal value As Boolean)
            m_defaultTabStop = value
        End Set
    End Property

    ''' <summary>
    ''' Only in design mode does the tab stop become the default; at runtime changes, such as those
    ''' made by label mode, leave DefaultTabStop alone.
    ''' </summary>
    Private Sub ctrlTabStopChanged(sender As Object, e As EventArgs) Handles Me.TabStopChanged
        If Me.DesignMode Then DefaultTabStop = Me.TabStop
    End Sub

#End Region

#Region "events"

    ''' <summary>
    ''' Every default goes through its property so the side effects run: MandatoryField sets the
    ''' border, and each of MinValue, MaxValue, MaxLength, MaxDecimals and DisplayFormat rebuilds
    ''' the mask. Because DisplayFormat comes last, its rebuild sees the final length and decimals;
    ''' "100,22", for example, becomes Size(100,22).
    ''' </summary>
    Public Sub New()
        Me.Size = New Size(CInt(C_DefaultSize.Split(CChar(","))(0)), CInt(C_DefaultSize.Split(CChar(","))(1)))
        Me.MinimumSize = New Size(CInt(C_DefaultMinimumSize.Split(CChar(","))(0)), CInt(C_DefaultMinimumSize.Split(CChar(","))(1)))
        Me.Margin = New Padding(CInt(C_DefaultMargin.Split(CChar(","))(0)), CInt(C_DefaultMargin.Split(CChar(","))(1)), CInt(C_DefaultMargin.Split(CChar(","))(2)), CInt(C_DefaultMargin.Split(CChar(","))(3)))

        Me.EnterMoveNextControl = CBool(C_EnterMoveNextControl)
        Me.AllowMouseWheel = CBool(C_AllowMouseWheel)
        Me.MandatoryField = CBool(C_Mandatory)
        Me.MinValue = CDbl(C_MinValue)
        Me.MaxValue = CDbl(C_MaxValue)
        Me.UseMinMax = CBool(C_UseMinMax)
        Me.MaxLength = CInt(C_MaxLength)
        Me.MaxDecimals = CInt(C_MaxDecimals)
        Me.DisplayFormat = CType(System.Enum.Parse(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat), EcGlobals.EcDisplayFormat)
        Me.DialogOnError = CBool(C_DialogOnError)
    End Sub

    ''' <summary>
    ''' The flag is raised and FunctionKeysManager is notified before the base raises GotFocus, so
    ''' both are in place before any GotFocus handler runs.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        m_gotFocusBeforeClick = True
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

    ''' <summary>
    ''' Outside label mode, the first click after gaining focus selects all text. In label mode the
    ''' email path is checked first, so a control marked as both never opens tel even when the
    ''' address is invalid; a phone call needs only non-empty text.
    ''' </summary>
    Private Sub TextEdit_Click(sender As Object, e As EventArgs) Handles Me.Click
        If m_gotFocusBeforeClick AndAlso Not LabelMode Then SelectAll()
        m_gotFocusBeforeClick = False
        If LabelMode Then
            If m_EmailControl Then
                If StringFunctions.IsValidEmailAddress(Me.Text) Then
                    Process.Start("mailto:" + Me.Text)
                End If
            Else
                If m_PhoneControl AndAlso Not String.IsNullOrEmpty(Me.Text) Then
                    Process.Start(String.Format("tel:{0}", Me.Text))
                End If
            End If
        End If
    End Sub


    Private Sub Control_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' HandleCreated fires again whenever the window handle is recreated, so SetupControl can
        ' run more than once for the same control.
        If m_constantsController IsNot Nothing Then
            m_constantsController.SetupControl(Me)
        End If
    End Sub

    ''' <summary>
    ''' Passes the editor's own Mask and DisplayFormat settings to the shared helper, together with
    ''' this control's format, length, decimals and filter string.
    ''' </summary>
    Private Sub SetRegularExpression(Optional clearRegularExpression As Boolean = False)
        EcGlobals.SetRegularExpression(m_displayFormat, MaxLength, MaxDecimals, Properties.Mask, Properties.DisplayFormat, m_filterstring, clearRegularExpression)
    End Sub
    Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles Me.EditValueChanged
        ' Only in design mode does the edited value become the default that SetDefault restores.
        If Me.DesignMode Then DefaultValue = EditValue
    End Sub

    Private Sub TextEdit_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        ' Clears any pending EeException state each time the control is entered, and then selects
        ' the text unless the control is only showing a label.
        EeException.ClearException()
        If Not LabelMode Then SelectAll()
    End Sub

#End Region

#Region "methodes"

    Private Sub Me_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles Me.InvalidValue
        'In onderstaande situatie ontstaat het invalide zg. "dirty flag"
        '1. control met formatstring 2 positie's in een leeg formulier
        '2. in controle de tekst '-' invullen, geen invalid value
        '3. in dezelfde control focus houden en de control weer leeg maken
        '4. de waarde is niet invalid, dus gebeurd er niets en de controle blijf weerspannig leeg wat echter niet opgeslagen kon worden
        '5. zodra je met [tab] naar een volgende veld gaat word de control wel correct gezet
        If DataBindings IsNot Nothing AndAlso DataBindings.Count > 0 Then
            DataBindings.Item(0).ReadValue()
        End If

        EcGlobals.SetErrorText(e, DialogOnError)
    End Sub

    Private Sub TextEdit_ParseEditValue(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles Me.ParseEditValue
        ' Nothing happens for Nothing, DBNull or the Object type. For numeric types, text that is
        ' not numeric leaves Handled False, so the editor's own parsing applies. CInt rounds
        ' halves to even (2.5 becomes 2, 3.5 becomes 4), and a failing conversion such as CInt on
        ' 3000000000 throws before e.Value is touched, is swallowed, and leaves the event
        ' unhandled.
        If e.Value IsNot Nothing AndAlso e.Value IsNot DBNull.Value Then
            If m_editValueUnboundType <> EditValueTypes.[Object] Then
                Try
                    Select Case m_editValueUnboundType
                        Case EditValueTypes.Decimal
                            If IsNumeric(e.Value) Then
                                e.Value = CDec(e.Value)
                                e.Handled = True
                            End If
                        Case EditValueTypes.[Double]
                            If IsNumeric(e.Value) Then
                                e.Value = CDbl(e.Value)
                                e.Handled = True
                            End If
                        Case EditValueTypes.[Int]
                            If IsNumeric(e.Value) Then
                                e.Value = CInt(e.Value)
                                e.Handled = True
                            End If
                        Case EditValueTypes.String
                            e.Value = CStr(e.Value)
                            e.Handled = True
                    End Select
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the design-time default through the shadowed EditValue and clears any error text
    ''' left by validation.
    ''' </summary>
    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
        Me.EditValue = DefaultValue
        Me.ErrorText = String.Empty
    End Sub

    Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
        ' A disabled control or one in label mode skips all checks and does not call the base, so
        ' no Validating event is raised for it.
        If Me.Enabled AndAlso Not LabelMode Then
            ' Empty means Nothing, DBNull or empty text, and the check applies only to a
            ' selectable control; a mandatory field cancels the focus change and exits before the
            ' base is called.
            If Me.CanSelect AndAlso ((Me.EditValue Is Nothing) OrElse DBNull.Value.Equals(Me.EditValue) OrElse Me.Text = String.Empty) Then
                If Me.MandatoryField Then
                    e.Cancel() = True
                    Me.ErrorText = "Dit is een verplicht veld."
                    Exit Sub
                Else
                    ' Only when the control has no Name is a non-mandatory empty field reset to
                    ' its default.
                    If String.IsNullOrEmpty(Me.Name) Then
                        SetDefault()
                    End If
                End If
            End If
            If (Not String.IsNullOrEmpty(Me.Text)) Then
                Select Case Me.DisplayFormat
                    Case EcGlobals.EcDisplayFormat.EDFInteger, EcGlobals.EcDisplayFormat.EDFAmount, EcGlobals.EcDisplayFormat.EDFPercent, EcGlobals.EcDisplayFormat.EDFAmountPA
                        ' Example: MinValue 1, MaxValue 100, entry 150: a message is shown and
                        ' EditValue becomes the Double 100, which then passes to the base
                        ' Validating event.
                        If UseMinMax Then   'nagaan of waarde binnen de ingesteld grenzen
                            If CDec(Me.EditValue) < MinValue Then
                                EcMsgBox.Show("Waarde is kleiner dan minimum waarde.", MsgBoxStyle.OkOnly, "", Nothing, False)
                                Me.EditValue = MinValue
                            ElseIf CDec(Me.EditValue) > MaxValue Then
                                EcMsgBox.Show("Waarde is groter dan maximum waarde.", MsgBoxStyle.OkOnly, "", Nothing, False)
                                Me.EditValue = MaxValue
                            End If
                        End If
                End Select
            End If
            ' The base Validating event is raised only when nothing has cancelled, including a
            ' cancel set by the caller before this override ran.
            If Not e.Cancel Then MyBase.OnValidating(e)
        End If
    End Sub
    ''' <summary>
    ''' A Decimal is returned as it is, a string goes through Decimal.Parse, which uses the current
    ''' culture and throws on empty or non-numeric text, and anything else goes through CDec, so
    ''' Nothing becomes 0 and DBNull throws InvalidCastException.
    ''' </summary>
    Public Function GetDecimalValue() As Decimal
        Dim lvar_value = Me.EditValue
        If TypeOf lvar_value Is Decimal Then
            Return CDec(lvar_value)
        ElseIf TypeOf lvar_value Is String Then
            Return Decimal.Parse(CStr(lvar_value))
        Else
            Return CDec(lvar_value)
        End If
    End Function
#End Region

    ''' <summary>
    ''' Holds the value as it was after the last successful validation; it is compared on the Enter
    ''' key.
    ''' </summary>
    Private lastChangedEditValue As Object

    Private Sub TextEdit_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        lastChangedEditValue = EditValue
    End Sub

    Private Sub TextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' If Enter validation is on and the value has not changed since the last Validated event,
        ' Validated is raised directly for non-mandatory fields, so its handlers still run on
        ' Enter.
        If e.KeyCode = Keys.Enter AndAlso Properties.ValidateOnEnterKey AndAlso CausesValidation Then
            If Object.Equals(lastChangedEditValue, EditValue) AndAlso Not MandatoryField Then OnValidated(New EventArgs)
        End If
    End Sub

#Region "UcBindingInterface"
    ''' <summary>
    ''' BindingField and BindingSource are only stored here for other code to read; BindingProperty
    ''' always names EditValue as the property to bind.
    ''' </summary>
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property BindingField As String Implements UcBindingInterface.BindingField
        Get
            Return _BindingField
        End Get
        Set(value As String)
            _BindingField = value
        End Set
    End Property
    <System.ComponentModel.ParenthesizePropertyName(True)> _
    Public Property BindingSource As BindingSource Implements UcBindingInterface.BindingSource
        Get
            Return _BindingSource
        End Get
        Set(value As BindingSource)
            _BindingSource = value
        End Set
    End Property
    Public ReadOnly Property BindingProperty As String Implements UcBindingInterface.BindingProperty
        Get
            Return "EditValue"
        End Get
    End Property

#End Region

    Public Sub MarkAsEmail(value As Boolean)
        ' Link styling is applied at once only if label mode is already on; otherwise it is
        ' applied the next time label mode is switched on, through the flag.
        m_EmailControl = value
        If value AndAlso LabelMode Then
            Me.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(Me.Properties.AppearanceReadOnly.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
            Me.Cursor = Cursors.Hand
            Me.MaskBox.Cursor = Cursors.Hand
        End If
    End Sub

    Public Sub MarkAsPhonenumber(value As Boolean)
        ' Unlike MarkAsEmail, this changes the control's Font and cursor at once, whether or not
        ' label mode is on, and passing False only clears the flag without restoring the font.
        m_PhoneControl = value
        If value Then
            Me.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
            Me.Cursor = Cursors.Hand
        End If
    End Sub
End Class
End Namespace
