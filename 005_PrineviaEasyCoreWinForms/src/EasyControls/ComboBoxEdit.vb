' Extends the DevExpress combo box with designer defaults, numeric range checks, input masks, a
' mandatory-field check, a default value and a read-only label mode. MaxLength, MaxDecimals,
' DisplayFormat, FilterString, MinValue and MaxValue each store their value and call
' SetRegularExpression, which hands the combined settings and the editor's mask and display-format
' objects to EcGlobals. Edits pass through EditValueChanging for the min/max check, Validating for
' the mandatory check and InvalidValue for rebinding and error text. A group controller, a
' constants controller applied when the handle is created, and the binding interface properties
' connect the control to the surrounding form.
Imports System.ComponentModel
Imports Prinevia.EasyCore.EasyException
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace EasyControls

    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.ComboBoxEdit))>
    Public Class ComboBoxEdit
        Inherits DevExpress.XtraEditors.ComboBoxEdit
        Implements UcDefaultInterface
        Implements UcBindingInterface
        Implements UcLabelModeInterface
        Implements UcConstantsInterface


        ''' <summary>
        ''' Always True here; because it is Overridable, a derived class may return a different
        ''' answer.
        ''' </summary>
        Public Overridable ReadOnly Property IsEditor() As Boolean
            Get
                Return True
            End Get
        End Property


#Region "Constants for Default Values"

        Private Const C_DefaultSize As String = "100,22"
        Private Const C_DefaultMinimumSize As String = "0,22"
        Private Const C_DefaultMargin As String = "3,1,3,1"
        ''' <summary>
        ''' The constructor parses this into ComboBoxStyle.DropDownList, which the DropDownStyle
        ''' setter maps to HideTextEditor.
        ''' </summary>
        Private Const C_DefaultDropDownStyle As String = "DropDownList"

        '--8<---------------------------------------------------------------------

        Private Const C_EnterMoveNextControl As String = "True"
        Private Const C_Mandatory As String = "False"
        ''' <summary>
        ''' MinValue and MaxValue both default to 0, so turning on UseMinMax without setting them
        ''' lets only a numeric value of 0 through EditValueChanging.
        ''' </summary>
        Private Const C_MinValue As String = "0"
        Private Const C_MaxValue As String = "0"
        Private Const C_UseMinMax As String = "False"
        Private Const C_MaxLength As String = "0"
        Private Const C_MaxDecimals As String = "2"
        ''' <summary>
        ''' The constructor parses this by name into the EcDisplayFormat enum, so it must match a
        ''' member name exactly.
        ''' </summary>
        Private Const C_DisplayFormat As String = "Geen"
        Private Const C_FilterString As String = ""

#End Region

#Region "Declarations"

        Private m_mandatoryField As Boolean
        Private m_minValue As Double
        Private m_maxValue As Double
        Private m_useMinMax As Boolean
        Private m_maxDecimals As Integer
        Private m_displayFormat As EcGlobals.EcDisplayFormat
        Private m_filterstring As String

        Private m_controlGroupController As ucControlGroupController
        ''' <summary>
        ''' In this class it is read only when the window handle is created, so a change has no
        ''' effect until a handle is created again.
        ''' </summary>
        Private m_constantsController As UcBaseConstantsController
        Private m_constantsTable As String
        Private m_constantsColumn As String
        ''' <summary>
        ''' Label-mode state: m_labelFont is created when label mode turns on and disposed when it
        ''' turns off, so each label-mode period creates one font.
        ''' </summary>
        Private m_labelMode As Boolean
        Private m_labelFont As Font

        Private Const C_DialogOnError As String = "False"
        Private m_dialogOnError As Boolean

        ''' <summary>
        ''' SetDefault restores this value; in the designer it follows every EditValue change.
        ''' </summary>
        Private m_defaultValue As Object

#End Region

#Region "Designer"

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(value As ucControlGroupController)
                ' Assigning the current controller again returns before any Remove or Add, so Add
                ' is not repeated for the same controller.
                If value Is m_controlGroupController Then Exit Property
                If value Is Nothing Then
                    If Not m_controlGroupController Is Nothing Then m_controlGroupController.Remove(Me)
                Else
                    If Not m_controlGroupController Is Nothing Then m_controlGroupController.Remove(Me)
                    value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property


        <ParenthesizePropertyName(True)>
        Public Property ConstantsController As UcBaseConstantsController Implements UcConstantsInterface.ConstantsController
            Get
                Return m_constantsController
            End Get
            Set(value As UcBaseConstantsController)
                m_constantsController = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        Public Property ConstantsTable As String Implements UcConstantsInterface.ConstantsTable
            Get
                Return m_constantsTable
            End Get
            Set(value As String)
                m_constantsTable = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        Public Property ConstantsColumn As String Implements UcConstantsInterface.ConstantsColumn
            Get
                Return m_constantsColumn
            End Get
            Set(value As String)
                m_constantsColumn = value
            End Set
        End Property

        <Browsable(False)>
        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), "false")>
        Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
            Get
                Return m_labelMode
            End Get
            Set(value As Boolean)

                ' The early return matters: without it, setting True twice would overwrite the
                ' backups below with label-mode values and lose the originals.
                If m_labelMode = value Then Exit Property

                m_labelMode = value

                ' Layout is suspended so the appearance changes below lead to a single layout pass
                ' at ResumeLayout.
                SuspendLayout()

                If m_labelMode Then

                    ' Border style, tab stop, first-button visibility and null text are saved
                    ' before they are overwritten, so the Else branch can put them back.
                    ' Buttons(0) requires the properties to hold at least one button.
                    borderstyle_backup = Properties.BorderStyle
                    tabstop_backup = TabStop
                    buttonvisible_backup = Properties.Buttons(0).Visible
                    nulltext_backup = Properties.NullText

                    Properties.BorderStyle = BorderStyles.Simple

                    ' A transparent border and background plus a bold read-only font make the
                    ' editor look like a plain label.
                    Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                    Properties.AppearanceReadOnly.Options.UseBorderColor = True
                    m_labelFont = New Font(Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                    Properties.AppearanceReadOnly.Font = m_labelFont
                    BackColor = Color.Transparent

                    ' Read-only, no tab stop, a hidden drop-down button and empty null text keep
                    ' the user from editing the field or reaching it with the keyboard.
                    Properties.ReadOnly = True
                    Properties.AppearanceFocused.Options.UseBackColor = False
                    TabStop = False

                    Properties.Buttons(0).Visible = False

                    Properties.NullText = ""

                Else

                    Properties.ReadOnly = False
                    ' The read-only appearance is reset to empty rather than restored from a
                    ' backup, so read-only styling set before label mode does not come back.
                    Properties.AppearanceReadOnly.Assign(New AppearanceObject(AppearanceDefault.Empty))
                    ' This class created the bold font, so it is disposed here once the read-only
                    ' appearance no longer refers to it.
                    If m_labelFont IsNot Nothing Then
                        m_labelFont.Dispose()
                        m_labelFont = Nothing
                    End If
                    Properties.BorderStyle = borderstyle_backup
                    ' The focused back color is used again only when AppearanceFocused.BackColor
                    ' is not the empty color.
                    Properties.AppearanceFocused.Options.UseBackColor = Properties.AppearanceFocused.BackColor <> Nothing
                    TabStop = tabstop_backup
                    Properties.Buttons(0).Visible = buttonvisible_backup

                    ' Color.Empty lets the back color fall back to its inherited value instead of
                    ' staying transparent.
                    BackColor = Color.Empty

                    Properties.NullText = nulltext_backup

                End If

                ResumeLayout()

            End Set

        End Property


        ''' <summary>
        ''' Shadowed only to carry a DefaultValue equal to what the constructor sets, so the
        ''' designer serializes just values that differ; get and set forward to the base.
        ''' </summary>
        <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
        Public Shadows Property EnterMoveNextControl As Boolean
            Get
                Return MyBase.EnterMoveNextControl
            End Get
            Set(value As Boolean)
                MyBase.EnterMoveNextControl = value
            End Set
        End Property

        <DefaultValue(GetType(Size), C_DefaultSize)>
        Public Shadows Property Size As Size
            Get
                Return MyBase.Size
            End Get
            Set(value As Size)
                MyBase.Size = value
            End Set
        End Property

        <DefaultValue(GetType(Size), C_DefaultMinimumSize)>
        Public Shadows Property MinimumSize As Size
            Get
                Return MyBase.MinimumSize
            End Get
            Set(value As Size)
                MyBase.MinimumSize = value
            End Set
        End Property

        <DefaultValue(GetType(Padding), C_DefaultMargin)>
        Public Shadows Property Margin As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

        <DefaultValue(GetType(ComboBoxStyle), C_DefaultDropDownStyle)>
        Public Shadows Property DropDownStyle As ComboBoxStyle
            Get
                ' Maps the DevExpress text edit style back to a WinForms ComboBoxStyle, and the
                ' setter below maps the other way. For example, DropDownList becomes
                ' HideTextEditor, which hides the text editor.
                Select Case Properties.TextEditStyle
                    Case TextEditStyles.DisableTextEditor : Return ComboBoxStyle.Simple
                    Case TextEditStyles.HideTextEditor : Return ComboBoxStyle.DropDownList
                    Case TextEditStyles.Standard : Return ComboBoxStyle.DropDown
                End Select
            End Get
            Set(value As ComboBoxStyle)
                Select Case value
                    Case ComboBoxStyle.Simple : Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    Case ComboBoxStyle.DropDownList : Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    Case ComboBoxStyle.DropDown : Properties.TextEditStyle = TextEditStyles.Standard
                End Select
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), C_Mandatory)>
        Public Property MandatoryField As Boolean
            Get
                Return m_mandatoryField
            End Get
            Set(value As Boolean)
                m_mandatoryField = value
                ' Mandatory fields get a blue simple border. Clearing the flag resets border color
                ' and style to defaults, not to earlier custom values.
                If m_mandatoryField Then
                    Properties.Appearance.BorderColor = Color.Blue
                    Properties.BorderStyle = BorderStyles.Simple
                Else
                    Properties.Appearance.BorderColor = Nothing
                    Properties.BorderStyle = BorderStyles.Default
                End If
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Double), C_MinValue)>
        Public Property MinValue As Double
            Get
                Return m_minValue
            End Get
            Set(value As Double)
                ' The range is enforced in EditValueChanging only when UseMinMax is True; the mask
                ' is still rebuilt on every change.
                m_minValue = value
                SetRegularExpression()
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Double), C_MaxValue)>
        Public Property MaxValue As Double
            Get
                Return m_maxValue
            End Get
            Set(value As Double)
                m_maxValue = value
                SetRegularExpression()
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), C_UseMinMax)>
        Public Property UseMinMax As Boolean
            Get
                Return m_useMinMax
            End Get
            Set(value As Boolean)
                m_useMinMax = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Integer), C_MaxLength)>
        Public Property MaxLength As Integer
            Get
                Return Properties.MaxLength
            End Get
            Set(value As Integer)
                ' MaxLength is stored on the DevExpress properties rather than in a field, so
                ' SetRegularExpression reads it back through the getter.
                Properties.MaxLength = value
                SetRegularExpression()
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Integer), C_MaxDecimals)>
        Public Property MaxDecimals As Integer
            Get
                Return m_maxDecimals
            End Get
            Set(value As Integer)
                m_maxDecimals = value
                SetRegularExpression()
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat)>
        Public Property DisplayFormat As EcGlobals.EcDisplayFormat
            Get
                Return m_displayFormat
            End Get
            Set(value As EcGlobals.EcDisplayFormat)
                ' Only a change from another format to Geen asks SetRegularExpression to clear
                ' the mask. Every other change rebuilds it.
                If m_displayFormat <> EcGlobals.EcDisplayFormat.Geen AndAlso value = EcGlobals.EcDisplayFormat.Geen Then
                    m_displayFormat = value
                    SetRegularExpression(True)
                Else
                    m_displayFormat = value
                    SetRegularExpression()
                End If
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(String), C_FilterString)>
        Public Property FilterString As String
            Get
                Return m_filterstring
            End Get
            Set(value As String)
                ' Same pattern as DisplayFormat: only a change from a non-empty filter to an empty
                ' one passes True to clear the mask. In VB a Nothing string compares equal to "",
                ' so Nothing counts as empty.
                If m_filterstring <> "" AndAlso value = "" Then
                    m_filterstring = value
                    SetRegularExpression(True)
                Else
                    m_filterstring = value
                    SetRegularExpression()
                End If
            End Set
        End Property

        <DefaultValue(GetType(Boolean), C_DialogOnError)>
        <ParenthesizePropertyName(True)>
        Public Property DialogOnError As Boolean
            Get
                Return m_dialogOnError
            End Get
            Set(value As Boolean)
                m_dialogOnError = value
            End Set
        End Property

#End Region

#Region "Private Events"

        Public Sub New()

            'Creating a new instance

            MyBase.New()

            ' Fields are set before the property setters below, because those setters call
            ' SetRegularExpression, which reads m_filterstring.
            m_filterstring = ""
            m_controlGroupController = Nothing
            m_constantsController = Nothing
            m_constantsTable = "" : m_constantsColumn = ""
            m_labelMode = False

            ' The string constants are converted implicitly: "100,22" gives width 100 and height
            ' 22, and "3,1,3,1" gives left 3, top 1, right 3, bottom 1.
            Size = New System.Drawing.Size(C_DefaultSize.Split(","c)(0), C_DefaultSize.Split(","c)(1))
            MinimumSize = New System.Drawing.Size(C_DefaultMinimumSize.Split(","c)(0), C_DefaultMinimumSize.Split(","c)(1))
            Margin = New Padding(C_DefaultMargin.Split(","c)(0), C_DefaultMargin.Split(","c)(1), C_DefaultMargin.Split(","c)(2), C_DefaultMargin.Split(","c)(3))
            DropDownStyle = DirectCast([Enum].Parse(GetType(ComboBoxStyle), C_DefaultDropDownStyle), ComboBoxStyle)
            EnterMoveNextControl = C_EnterMoveNextControl
            DialogOnError = C_DialogOnError
            ' MinValue, MaxValue, MaxLength, MaxDecimals and DisplayFormat each rebuild the mask
            ' when set, so construction recomputes the mask several times.
            MinValue = C_MinValue
            MaxValue = C_MaxValue
            UseMinMax = C_UseMinMax
            MaxLength = C_MaxLength
            MaxDecimals = C_MaxDecimals
            DisplayFormat = DirectCast([Enum].Parse(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat), EcGlobals.EcDisplayFormat)

        End Sub

        Private Sub ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Me.Enter

            ' Entering clears the shared exception state and selects all text, so typing replaces
            ' the current value.
            EeException.ClearException()

            SelectAll()

        End Sub

        Private Sub ComboBoxEdit_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles MyBase.EditValueChanging

            ' Range checks apply only to the Afstand, Geldig, Getal and Telefoon formats, only
            ' with UseMinMax on, and only to a non-null, non-empty numeric value. For example,
            ' with MinValue 0 and MaxValue 100, a new value of 150 sets Cancel and the editor
            ' keeps its old value.
            Select Case DisplayFormat
                Case EcGlobals.EcDisplayFormat.Afstand, EcGlobals.EcDisplayFormat.Geldig, EcGlobals.EcDisplayFormat.Getal, EcGlobals.EcDisplayFormat.Telefoon
                    If UseMinMax AndAlso Not DBNull.Value.Equals(e.NewValue) AndAlso Not String.IsNullOrEmpty(e.NewValue) AndAlso IsNumeric(e.NewValue) Then
                        ' The comparison is late-bound on the Object value, so a numeric string
                        ' such as "150" is converted to a number before it is compared.
                        If e.NewValue < MinValue Then
                            e.Cancel = True
                        ElseIf e.NewValue > MaxValue Then
                            e.Cancel = True
                        End If
                    End If
            End Select

        End Sub

        Private Sub ComboBoxEdit_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs) Handles MyBase.InvalidValue
            ' Re-reading the first binding puts the data source's value back into the editor,
            ' which discards the invalid entry before the error text is set.
            If Not DataBindings Is Nothing AndAlso DataBindings.Count > 0 Then
                DataBindings(0).ReadValue()
            End If
            EcGlobals.SetErrorText(e, DialogOnError)
        End Sub

        Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
            Get
                Return m_defaultValue
            End Get
            Set(value As Object)
                m_defaultValue = value
            End Set
        End Property

        ''' <summary>
        ''' While designing, each edit becomes the new DefaultValue; at runtime, edits leave
        ''' DefaultValue unchanged.
        ''' </summary>
        Private Sub ctrlEditValueChanged(sender As Object, e As EventArgs) Handles MyBase.EditValueChanged

            'In this phase of EasyCoding default may change by the user, so we update it
            If DesignMode Then DefaultValue = EditValue

        End Sub

        Public Sub SetDefault() Implements UcDefaultInterface.SetDefault

            'This is public, cause it is called during runtime

            EditValue = DefaultValue
            ' ErrorText is cleared along with the value, so an earlier validation error does not
            ' stay on the reset field.
            ErrorText = String.Empty

        End Sub

        ''' <summary>
        ''' Single funnel for all formatting setters. It passes the display format, MaxLength,
        ''' MaxDecimals, the editor's mask and display-format settings, the filter string and the
        ''' clear flag to EcGlobals.SetRegularExpression.
        ''' </summary>
        Private Sub SetRegularExpression(Optional clearRegularExpression As Boolean = False)

            EcGlobals.SetRegularExpression(m_displayFormat, MaxLength, MaxDecimals, Properties.Mask, Properties.DisplayFormat, m_filterstring, clearRegularExpression)

        End Sub

        Private Sub ComboBoxEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating

            ' Only selectable mandatory fields are checked, so disabled or hidden controls do not
            ' block validation.
            If CanSelect AndAlso MandatoryField Then
                ' Nothing, DBNull and empty text all count as missing; cancelling keeps focus in
                ' the control and shows the message as ErrorText.
                If EditValue Is Nothing OrElse DBNull.Value.Equals(EditValue) OrElse [Text] = String.Empty Then
                    e.Cancel = True
                    ErrorText = "Dit is een verplicht veld."
                End If
            End If

        End Sub

        ''' <summary>
        ''' HandleCreated can fire again when the handle is recreated, so SetupControl may run more
        ''' than once for one control; without a ConstantsController nothing is set up.
        ''' </summary>
        Private Sub ComboBoxEdit_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

            If ConstantsController Is Nothing Then Exit Sub

            ConstantsController.SetupControl(Me)

        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' Melden bij functietoetsen manager
            FunctionKeysManager.Instance.ReceivedFocus(Me)

            MyBase.OnGotFocus(e)
        End Sub
        ''' <summary>
        ''' These backups are written only when label mode turns on and read only when it turns off.
        ''' </summary>
        Dim borderstyle_backup As BorderStyles
        Dim tabstop_backup As Boolean
        Dim buttonvisible_backup As Boolean
        Dim nulltext_backup As String
#End Region

#Region "Interfaces"

        ''' <summary>
        ''' Binding metadata for UcBindingInterface: BindingSource and BindingField name the source
        ''' and member, and BindingProperty names the bound control property.
        ''' </summary>
        Private _BindingField As String
        <ParenthesizePropertyName(True)>
        Public Property BindingField As String Implements UcBindingInterface.BindingField
            Get
                Return _BindingField
            End Get
            Set(value As String)
                _BindingField = value
            End Set
        End Property

        Private _BindingSource As BindingSource
        <ParenthesizePropertyName(True)>
        Public Property BindingSource As BindingSource Implements UcBindingInterface.BindingSource
            Get
                Return _BindingSource
            End Get
            Set(value As BindingSource)
                _BindingSource = value
            End Set
        End Property

        ''' <summary>
        ''' Always EditValue, so a binding built from this interface targets the editor's value.
        ''' </summary>
        Public ReadOnly Property BindingProperty As String Implements UcBindingInterface.BindingProperty
            Get
                Return "EditValue"
            End Get
        End Property

#End Region

    End Class

End Namespace
