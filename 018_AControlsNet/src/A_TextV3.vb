Imports System.ComponentModel
Imports System.Windows.Forms

Public Class A_TextV3

    Private g_GF As A_GlobalFunctions = New A_GlobalFunctions
    '----property variables start
    Private pr_LabelShow As Boolean = False
    ''' <summary>
    ''' This is captured once at construction, so renaming the control later does not change the
    ''' caption.
    ''' </summary>
    Private pr_LabelText As String = Me.Name
    Private pr_LabelSpacing As Integer = 150
    Private pr_IconType As Enums.IconTypes = Enums.IconTypes.Blank
    Private pr_FieldMandatory As Boolean = False
    Private pr_FieldContainsError As Boolean = False
    Private pr_InvalidDateAction As Enums.InvalidDateActions = Enums.InvalidDateActions.Set_To_Zero
    Private pr_ControlStyle As Enums.ControlStyles = Enums.ControlStyles.Standard
    Private pr_ColorBackground As Color = Color.White
    Private pr_ColorBackgroundError As Color = Color.LightSalmon
    Private pr_ColorBackgroundSelected As Color = Color.LightYellow
    Private pr_ColorBackgroundMandatory As Color = Color.Moccasin
    Private pr_MultiLine As Boolean = False
    Private pr_MaskString As String = ""
    Private pr_FormatString As String = ""
    Private pr_FilterString As String = ""
    Private pr_FilterStringMode As Enums.FilterStringModes = Enums.FilterStringModes.No_Filtering
    Private pr_ToolTip As String = ""
    Private pr_UseMinMax As Boolean = False
    Private pr_MinValue As Double = 0
    ''' <summary>
    ''' Both bounds default to 0, so enabling UseMinMax without setting them accepts only 0.
    ''' </summary>
    Private pr_MaxValue As Double = 0
    Private pr_DataFieldName As String = ""
    Private pr_DataTableName As String = ""
    Private pr_DataType As Type = Nothing
    Private pr_SelectTextOnFocus As Boolean = False
    Private pr_ReadOnly As Boolean = False
    ''' <summary>
    ''' A value of 0 or less switches off the length check in KeyPress.
    ''' </summary>
    Private pr_MaxLength As Integer = 255
    Private pr_TextAlign As HorizontalAlignment
    '----property variables end

    ' textboxcontroll placeholder
    Private WithEvents m_ActiveEditBox As Control
    '----runtime variables start
    Private m_Text As String ' contents van de textboxen
    Private m_Value As Object 'waarde die gebruikt moet worden
    Private m_GotFocus As Boolean = False ' waarde van controlfocus
    Private m_FormatProvider As IXNOTIA_FormatProvider = New IXNOTIA_FormatProvider
    '----runtime variables end

    '-----eventdeclaratuins start

    '''<Summary>
    '''invalid value is entered
    '''</Summary>
    Public Event ValidationError(ByVal Message As String)

    '''<Summary>
    '''Occurs when objects loses focus and entry is valid
    '''</Summary>
    Public Event Validated(ByVal sender As Object, ByVal e As EventArgs)

    '''<Summary>
    '''Occurs when object recaives focus
    '''</Summary>
    Public Event GotFocus(ByVal sender As Object, ByVal e As EventArgs)

    '''<Summary>
    '''Occurs when objects loses focus
    '''</Summary>
    Public Event LostFocus(ByVal sender As Object, ByVal e As EventArgs)
    '-----eventdeclarations end

    Private Sub A_TextV3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Focus given to the UserControl is passed on to whichever edit box is active.
        m_ActiveEditBox.Focus()
    End Sub

    Private Sub A_TextV3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lblDescription.Text = pr_LabelText

        Call SetupControl()

    End Sub

    '' public properties proptery begin

    '''<Summary>
    '''Maximum amount of characters allowed in the input string
    '''</Summary>
    Public Property MaxLength() As Integer
        Get
            Return pr_MaxLength
        End Get
        Set(ByVal value As Integer)
            pr_MaxLength = value
        End Set
    End Property

    '''<Summary>
    '''Defines whether a label is shown before the control
    '''</Summary>
    Public Property LabelEnabled() As Boolean
        Get
            Return pr_LabelShow
        End Get
        Set(ByVal value As Boolean)
            pr_LabelShow = value
            Call SetupControl()
        End Set
    End Property

    '''<Summary>
    '''Describes the label text
    '''</Summary>
    Public Property LabelText() As String
        Get
            Return pr_LabelText
        End Get
        Set(ByVal value As String)
            pr_LabelText = value
            Me.lblDescription.Text = pr_LabelText

        End Set
    End Property

    '''<Summary>
    '''Defines the width of the label
    '''</Summary>
    Public Property LabelWidth() As Integer
        Get
            Return pr_LabelSpacing
        End Get
        Set(ByVal value As Integer)
            pr_LabelSpacing = value
            Call SetupControl()

        End Set
    End Property

    '''<Summary>
    '''Defines which icon is shown in the border and at what rules
    '''</Summary>
    Public Property IconType() As Enums.IconTypes
        Get
            Return pr_IconType
        End Get
        Set(ByVal value As Enums.IconTypes)
            pr_IconType = value

            ' These calls pass no target, so SetBackgroundColorControl colours Me.ActiveControl.
            ' If no child has focus, the colour is left as it is. None falls to Case Else, which
            ' clears the image and leaves the colour untouched.
            Select Case pr_IconType
                Case Enums.IconTypes.Error
                    pbIcon.Image = My.Resources.ShieldError
                    Call SetBackgroundColorControl(pr_ColorBackgroundError)
                Case Enums.IconTypes.Exclamation
                    pbIcon.Image = My.Resources.ShieldWarning
                    Call SetBackgroundColorControl(pr_ColorBackgroundMandatory)
                Case Enums.IconTypes.OK
                    pbIcon.Image = My.Resources.ShieldOk
                    Call SetBackgroundColorControl(pr_ColorBackground)
                Case Enums.IconTypes.Question
                    pbIcon.Image = My.Resources.ShieldQuestion
                    Call SetBackgroundColorControl(pr_ColorBackground)
                Case Enums.IconTypes.Blank
                    pbIcon.Image = Nothing
                    Call SetBackgroundColorControl(pr_ColorBackground)
                Case Else
                    pbIcon.Image = Nothing
            End Select

            ' Tijdens runtime moet als IconTtype op none wordt geset het icon verdwijnen
            If (pbIcon.Visible And (pr_IconType = Enums.IconTypes.None)) OrElse
                Not (pbIcon.Visible) And Not (pr_IconType = Enums.IconTypes.None) Then
                Call SetupIcon()
                Call SetupTextbox()
            End If

        End Set
    End Property

    '''<Summary>
    '''Defines background color and icon in field when set
    '''</Summary>
    Public Property FieldMandatory() As Boolean
        Get
            Return pr_FieldMandatory
        End Get
        Set(ByVal value As Boolean)
            pr_FieldMandatory = value
            If pr_FieldMandatory Then
                Me.IconType = Enums.IconTypes.Exclamation
            Else
                ' A hidden (None) icon stays hidden when mandatory is cleared. Any other icon,
                ' including Error, becomes Blank.
                If Not Me.IconType = Enums.IconTypes.None Then
                    Me.IconType = Enums.IconTypes.Blank
                End If
            End If

        End Set
    End Property

    '''<Summary>
    '''Defines background color and icon in field when set
    '''</Summary>
    Public Property FieldContainsError() As Boolean
        Get
            Return pr_FieldContainsError
        End Get
        Set(ByVal value As Boolean)
            pr_FieldContainsError = value
            If pr_FieldContainsError Then
                Me.IconType = Enums.IconTypes.Error
            Else
                ' Clearing the error reapplies the mandatory setter, so the icon falls back to
                ' Exclamation or Blank.
                Me.FieldMandatory = pr_FieldMandatory
            End If
        End Set
    End Property

    '''<Summary>
    '''Defines what happens if an invalid date is etnered and the control looses focus
    '''</Summary>
    Public Property InvalidDateAction() As Enums.InvalidDateActions
        Get
            Return pr_InvalidDateAction
        End Get
        Set(ByVal value As Enums.InvalidDateActions)
            pr_InvalidDateAction = value
        End Set
    End Property

    '''<Summary>
    '''Pre defined control styles
    '''</Summary>
    Public Property ControlStyle() As Enums.ControlStyles
        Get
            Return pr_ControlStyle
        End Get
        Set(ByVal value As Enums.ControlStyles)
            pr_ControlStyle = value

            Select Case pr_ControlStyle
                Case Enums.ControlStyles.Chars_Numeric
                    ' These lists are assigned to the field directly, bypassing the upper-casing
                    ' FilterString setter, so they must already be upper-case. This style and
                    ' Chars_Only, Numeric and TimeField leave the previous MaskString unchanged.
                    ' This style, Chars_Only and Numeric also leave the previous FormatString
                    ' unchanged.
                    pr_FilterString = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789-.,"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = " "c
                    mtbInput.ValidatingType = Nothing
                Case Enums.ControlStyles.Chars_Only, Enums.ControlStyles.Chars_Only_To_CAPS
                    pr_FilterString = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = " "c
                    mtbInput.ValidatingType = Nothing
                Case Enums.ControlStyles.DateField
                    pr_FilterString = "0123456789-"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = "_"c
                    ' This mask needs eight digits, shown in two-digit day, two-digit month,
                    ' four-digit year order.
                    MaskString = "00-00-0000"
                    FormatString = "dd-MM-yyyy"
                    ' The Date ValidatingType makes ValidateText return a Date or Nothing, which
                    ' the Validating handler relies on.
                    mtbInput.ValidatingType = GetType(Date)
                Case Enums.ControlStyles.License_Plate
                    pr_FilterString = "ABCDEFGHIJKLMNOPQRSTUVWXYZ01234567890-"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = "_"c
                    mtbInput.ValidatingType = GetType(String)
                    ' This mask takes exactly six alphanumeric characters. The display format is
                    ' applied through m_FormatProvider.
                    MaskString = "AAAAAA"
                    FormatString = "@@-@@-@@"
                Case Enums.ControlStyles.Numeric
                    pr_FilterString = "0123456789-.,"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = " "c
                    ' Only this style sets TextMaskFormat, and no other style resets it.
                    mtbInput.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                    mtbInput.ValidatingType = GetType(Double)
                Case Enums.ControlStyles.TimeField
                    pr_FilterString = "0123456789:"
                    pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed
                    mtbInput.PromptChar = "_"c
                    ' This mask needs four digits, displayed as a 24-hour time.
                    MaskString = "00:00"
                    FormatString = "HH:mm"
                    mtbInput.ValidatingType = GetType(Date)
                Case Else
                    pr_FilterString = ""
                    pr_FilterStringMode = Enums.FilterStringModes.No_Filtering
                    mtbInput.PromptChar = " "c
                    mtbInput.ValidatingType = GetType(String)
                    MaskString = ""
                    FormatString = ""
            End Select
        End Set
    End Property

    '''<Summary>
    '''Defines the background color of the control
    '''</Summary>
    Public Property ColorBackground() As Color
        Get
            Return pr_ColorBackground
        End Get
        Set(ByVal value As Color)
            pr_ColorBackground = value
            ' Each colour setter repaints the active box at once, using the SetBackgroundColor
            ' priority.
            Call SetBackgroundColor(m_ActiveEditBox)
        End Set
    End Property

    '''<Summary>
    '''Defines the background color of the control when it is in an error state
    '''</Summary>
    Public Property ColorBackgroundError() As Color
        Get
            Return pr_ColorBackgroundError
        End Get
        Set(ByVal value As Color)
            pr_ColorBackgroundError = value
            Call SetBackgroundColor(m_ActiveEditBox)

        End Set
    End Property

    '''<Summary>
    '''Defines the background color of the control it focused
    '''</Summary>
    Public Property ColorBackgroundSelected() As Color
        Get
            Return pr_ColorBackgroundSelected
        End Get
        Set(ByVal value As Color)
            pr_ColorBackgroundSelected = value
            Call SetBackgroundColor(m_ActiveEditBox)

        End Set
    End Property
    '''<Summary>
    '''Defines the background color of the control when it is mandatory
    '''</Summary>
    Public Property ColorBackgroundMandatory() As Color
        Get
            Return pr_ColorBackgroundMandatory
        End Get
        Set(ByVal value As Color)
            pr_ColorBackgroundMandatory = value
            Call SetBackgroundColor(m_ActiveEditBox)
        End Set
    End Property

    '''<Summary>
    '''Whether the inputfield is singleline or multiline
    '''</Summary>
    Public Property MultiLine() As Boolean
        Get
            Return pr_MultiLine
        End Get
        Set(ByVal value As Boolean)
            pr_MultiLine = value
            Call SetupTextbox()
        End Set
    End Property

    '''<Summary>
    '''The string that provides a mask for the entry values
    '''</Summary>
    Public Property MaskString() As String
        Get
            Return pr_MaskString
        End Get
        Set(ByVal value As String)
            pr_MaskString = value
            mtbInput.Mask = pr_MaskString
        End Set
    End Property

    '''<Summary>
    '''The string that provides the format for the displayed values
    '''</Summary>
    Public Property FormatString() As String
        Get
            Return pr_FormatString
        End Get
        Set(ByVal value As String)
            pr_FormatString = value
        End Set
    End Property

    '''<Summary>
    '''Sets the criteria for characterfilter
    '''</Summary>
    Public Property FilterString() As String
        Get
            Return pr_FilterString
        End Get
        Set(ByVal value As String)
            ' The filter is stored upper-case because KeyPress compares it against the upper-cased
            ' key.
            pr_FilterString = value.ToUpper
        End Set
    End Property

    '''<Summary>
    '''Sets the filtermode for Characterfilter
    '''</Summary>
    Public Property FilterStringMode() As Enums.FilterStringModes
        Get
            Return pr_FilterStringMode
        End Get
        Set(ByVal value As Enums.FilterStringModes)
            pr_FilterStringMode = value
        End Set
    End Property

    ''' <Summary>
    ''' Get: Returns the underlying value with which the object connects
    ''' Set: Enters the value in the underlying control and updates data
    ''' </Summary>
    <Browsable(False)>
    Public Property Value() As Object
        Get
            ' numerieke waardes moeten als getal weergegeven worden
            Select Case pr_ControlStyle
                Case Enums.ControlStyles.Numeric
                    ' Reading Value also writes the converted result back into m_Value.
                    m_Value = g_GF.EigenVal(m_Value)
                Case Enums.ControlStyles.DateField, Enums.ControlStyles.TimeField
                    m_Value = g_GF.EigenCDate(m_Value, False)
            End Select
            Return m_Value
        End Get
        Set(ByVal value As Object)
            m_Value = value
            ' Value is sent through the Text setter, which parses it again by ControlStyle and
            ' overwrites m_Value. So the stored value is the parse of the formatted text. For
            ' example, with the Standard style and an empty FormatString, setting Value to 5
            ' leaves m_Value as the string "5". FormatString is spliced into a composite format
            ' item, so it must not contain braces.
            Me.Text = String.Format(m_FormatProvider, "{0:" & pr_FormatString & "}", value)
        End Set

    End Property

    ''' <Summary>
    ''' Get: Returns the string that is shown in the visible field
    ''' Set: Enters the text in the visible field and updates the value
    ''' </Summary>
    <Browsable(True),
    DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text() As String
        Get
            ' De inhoud wordt geformatteerd en weergegeven in de inputfield
            m_Text = String.Format(m_FormatProvider, "{0:" & pr_FormatString & "}", m_Value)
            ' The text is always rebuilt from m_Value, so typing that has not yet been validated
            ' is not returned.
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            Select Case pr_ControlStyle
                Case Enums.ControlStyles.Numeric
                    m_Value = g_GF.EigenVal(value)
                Case Enums.ControlStyles.DateField, Enums.ControlStyles.TimeField
                    m_Value = g_GF.EigenCDate(value, False)
                Case Else
                    m_Value = value
            End Select
            ' This requires SetupTextbox to have run, since m_ActiveEditBox is Nothing until then.
            m_ActiveEditBox.Text = m_Text
        End Set
    End Property

    '''<Summary>
    '''Defines the text that is shown when hovering over the control
    '''</Summary>
    Public Property ToolTip() As String
        Get
            Return pr_ToolTip
        End Get
        Set(ByVal value As String)
            pr_ToolTip = value
        End Set
    End Property

    '''<Summary>
    '''Defines the alignment of the text (Left)
    '''</Summary>
    Public Property TextAlign() As HorizontalAlignment
        Get
            Return pr_TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            pr_TextAlign = value
            ' Both boxes are updated so the alignment survives a MultiLine switch. ReadOnly below
            ' does the same.
            txtInput.TextAlign = pr_TextAlign
            mtbInput.TextAlign = pr_TextAlign
        End Set
    End Property

    Private Sub m_ActiveEditBox_KeyDown(sender As Object, e As KeyEventArgs) Handles m_ActiveEditBox.KeyDown
        ' Only plain Enter matches KeyData. With a modifier held, the key still reaches the box.
        ' ParentForm must not be Nothing, so the control has to sit on a Form.
        If e.KeyData = Keys.Enter Then
            e.SuppressKeyPress = True
            ' Suppressing the key press stops Enter from reaching the box after focus has moved
            ' on.
            Me.ParentForm.SelectNextControl(Me, True, True, True, True)
        End If
    End Sub


    '-- giveback events start

    Private Sub A_TextV3_MouseEnter(sender As Object, e As EventArgs) Handles pbIcon.MouseEnter, MyBase.MouseEnter, m_ActiveEditBox.MouseEnter, lblDescription.MouseEnter
        If pr_ToolTip <> "" Then
            ToolTip1.Show(pr_ToolTip, Me)
        End If
    End Sub

    Private Sub A_TextV3_MouseLeave(sender As Object, e As EventArgs) Handles pbIcon.MouseLeave, MyBase.MouseLeave, m_ActiveEditBox.MouseLeave, lblDescription.MouseLeave
        ToolTip1.Hide(Me)
    End Sub

    '-- giveback events end

    '''<Summary>
    '''Defines whether the minimum and maximum values are enforced
    '''</Summary>
    Public Property UseMinMax() As Boolean
        Get
            Return pr_UseMinMax
        End Get
        Set(ByVal value As Boolean)
            pr_UseMinMax = value
        End Set
    End Property

    '''<Summary>
    '''Defines the lowest acceptable value that can be entered in the control
    '''</Summary>
    Public Property MinValue() As Double
        Get
            Return pr_MinValue
        End Get
        Set(ByVal value As Double)
            pr_MinValue = value
        End Set
    End Property

    '''<Summary>
    '''Defines the highest acceptable value that can be entered in the control
    '''</Summary>
    Public Property MaxValue() As Double
        Get
            Return pr_MaxValue
        End Get
        Set(ByVal value As Double)
            pr_MaxValue = value
        End Set
    End Property

    '''<Summary>
    '''Defines the datafield to which to mediator refers
    '''</Summary>
    Public Property DataFieldName() As String
        Get
            Return pr_DataFieldName
        End Get
        Set(ByVal value As String)
            pr_DataFieldName = value
        End Set
    End Property

    '''<Summary>
    '''Defines the datatable to which to mediator refers
    '''</Summary>
    Public Property DataTableName() As String
        Get
            Return pr_DataTableName
        End Get
        Set(ByVal value As String)
            pr_DataTableName = value
        End Set
    End Property

    ''' <Summary>
    ''' Get: Returns the datatype that is added in the control
    ''' Set: Sets the datatype that is added in the control
    ''' </Summary>
    <Browsable(False)>
    Public Property DataType() As Type
        Get
            Return pr_DataType
        End Get
        Set(ByVal value As Type)
            pr_DataType = value
        End Set
    End Property

    '''<Summary>
    '''Defines whether the text field should select the value on focus
    '''</Summary>
    Public Property SelectTextOnFocus() As Boolean
        Get
            Return pr_SelectTextOnFocus
        End Get
        Set(ByVal value As Boolean)
            pr_SelectTextOnFocus = value
        End Set
    End Property

    '''<Summary>
    '''Defines whether the text field is editable
    '''</Summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return pr_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            pr_ReadOnly = value
            txtInput.ReadOnly = pr_ReadOnly
            mtbInput.ReadOnly = pr_ReadOnly
        End Set
    End Property

    Private Sub A_TextV3_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' The LabelWidth setter is reused to rerun the full layout on every resize.
        Me.LabelWidth = pr_LabelSpacing
    End Sub

    ''' <summary>
    ''' The order matters, because each step reads the Visible state and position set by the step
    ''' before it.
    ''' </summary>
    Private Sub SetupControl()
        Call SetupLabel()
        Call SetupIcon()
        Call SetupTextbox()
    End Sub

    Private Sub SetupLabel()
        If pr_LabelShow = True Then
            lblDescription.Left = 0
            lblDescription.Width = pr_LabelSpacing
            lblDescription.Visible = True
        Else
            lblDescription.Visible = False
        End If
    End Sub

    Private Sub SetupIcon()
        If Not pr_IconType = Enums.IconTypes.None Then
            If lblDescription.Visible Then
                pbIcon.Left = lblDescription.Left + lblDescription.Width + 5
            Else
                pbIcon.Left = 0
            End If

            pbIcon.Visible = True

        Else
            pbIcon.Visible = False
        End If
    End Sub

    Private Sub SetupTextbox()
        Dim l_PreviousWidth As Integer = 0

        ' bepaal wanneer de teksbox moet aanvangen (linkerpositie)
        ' dit is bepaald op:
        ' de positie van het label + het label zelf + 5 (extra ruimte) indien label aanwezig is
        ' de breedte van het icoon + 1 (extra ruimte) indien icoon aanwezig is

        If lblDescription.Visible Then
            ' Worked example: a visible label 150 wide at left 0 gives 155. A visible 16-pixel
            ' icon adds 17, giving 172. In the designer width of 305, the edit box becomes 133
            ' wide.
            l_PreviousWidth = l_PreviousWidth + lblDescription.Left + lblDescription.Width + 5
        End If
        If pbIcon.Visible Then
            l_PreviousWidth = l_PreviousWidth + pbIcon.Width + 1
        End If

        If pr_MultiLine Then
            mtbInput.Visible = False
            txtInput.Multiline = True
            ' MaxLength is copied to the TextBox only in multi-line mode. The masked box relies on
            ' the KeyPress check. A later MaxLength change takes effect on the next SetupTextbox.
            txtInput.MaxLength = pr_MaxLength
            ' m_ActiveEditBox is declared WithEvents, so reassigning it moves every "Handles
            ' m_ActiveEditBox" handler to the new box. Only the visible box raises KeyPress, focus
            ' and validation events.
            m_ActiveEditBox = txtInput
        Else
            txtInput.Visible = False
            m_ActiveEditBox = mtbInput
        End If

        m_ActiveEditBox.Visible = True
        m_ActiveEditBox.Left = l_PreviousWidth
        m_ActiveEditBox.Width = Me.Width - l_PreviousWidth

        If pr_MultiLine Then
            ' voor multiline: uitzondering voorzien voor indien user hoogte kleiner kiest dan 40 px
            If Me.Height < 40 Then
                Me.Height = 40
            End If
            Me.MinimumSize = New System.Drawing.Size(0, 40)
        Else
            ' voor singleline
            Me.MinimumSize = New Size(0, 20)
            ' Single-line mode always forces a height of 20, whatever height was set in the
            ' designer.
            Me.Height = 20
            FormatString = pr_FormatString
        End If

        m_ActiveEditBox.Height = Me.Height

        Call SetBackgroundColor(m_ActiveEditBox)

    End Sub

    ''' <summary>
    ''' Priority is focus, then error, then mandatory, then normal.
    ''' </summary>
    Private Sub SetBackgroundColor(ByRef Obj As Object)
        If m_GotFocus Then
            Call SetBackgroundColorControl(pr_ColorBackgroundSelected, Obj)
            Exit Sub
        End If

        If (pr_IconType = Enums.IconTypes.Error) OrElse (pr_FieldContainsError) Then
            Call SetBackgroundColorControl(pr_ColorBackgroundError, Obj)
            Exit Sub
        End If

        If (pr_IconType = Enums.IconTypes.Exclamation) OrElse (pr_FieldMandatory) Then
            Call SetBackgroundColorControl(pr_ColorBackgroundMandatory, Obj)
            Exit Sub
        End If

        Call SetBackgroundColorControl(pr_ColorBackground, Obj)
    End Sub

    Private Sub m_ActiveEditBox_GotFocus(sender As Object, e As EventArgs) Handles m_ActiveEditBox.GotFocus
        m_GotFocus = True
        ' The whole content is selected when focus enters if SelectTextOnFocus is set.
        If pr_SelectTextOnFocus Then
            If TypeOf m_ActiveEditBox Is MaskedTextBox Then
                mtbInput.SelectAll()
            Else
                txtInput.SelectAll()
            End If
        End If
        Call SetBackgroundColor(m_ActiveEditBox)

        RaiseEvent GotFocus(Me, e)
    End Sub

    Private Sub m_ActiveEditBox_LostFocus(sender As Object, e As EventArgs) Handles m_ActiveEditBox.LostFocus
        m_GotFocus = False
        Call SetBackgroundColor(sender)
        RaiseEvent LostFocus(Me, e)
    End Sub

    Private Sub m_ActiveEditBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles m_ActiveEditBox.KeyPress
        ' keypress intercepteren voor het filteren van de inputs
        ' moet alleen als asc-waarde tussen 32 en 126 ligt.  Alleen dat moet worden gecontroleerd.
        Select Case Asc(e.KeyChar)
            ' Only printable ASCII is filtered. Control characters such as Backspace (8) pass
            ' untouched, so editing keys keep working.
            Case 32 To 126
                'check maxlength
                If (pr_MaxLength > 0) Then
                    ' If the text is already at MaxLength and nothing is selected, the key is
                    ' dropped. With a selection, typing replaces text and is allowed. For example,
                    ' with MaxLength 10 and 10 characters, a key is blocked unless something is
                    ' selected.
                    If (m_ActiveEditBox.Text.Length >= pr_MaxLength AndAlso (DirectCast(m_ActiveEditBox, TextBoxBase).SelectionLength = 0)) Then
                        e.Handled = True
                        Exit Sub
                    End If

                End If


                If pr_FilterStringMode = Enums.FilterStringModes.Characters_Allowed Then
                    ' indien pr_filterstringmode == allowed: het karakter dat ingedrukt wordt, dient in een allowedlijst te staan
                    ' indien dit niet het geval is: keypress verdwijnt
                    ' indien dit wel het geval is: keypress mag verder worden verwerkt
                    If Not (pr_FilterString.IndexOf(e.KeyChar.ToString.ToUpper) > -1) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If

                ElseIf pr_FilterStringMode = Enums.FilterStringModes.No_Filtering Then
                    ' het karakter dat ingedrukt wordt, mag niet in de filterlijst staan
                    ' indien dit niet het geval is: keypress mag verder worden verwerkt
                    ' indien dit wel het geval is: keypress verdwijnt
                    If pr_FilterString.IndexOf(e.KeyChar.ToString.ToUpper) > -1 Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                End If

                ' zet keychar indien vereist
                If Not e.Handled Then
                    ' Lower-case letters pass the upper-case filter and are converted only in this
                    ' style. Chars_Only keeps them lower-case.
                    If pr_ControlStyle = Enums.ControlStyles.Chars_Only_To_CAPS Then
                        e.KeyChar = Char.ToUpper(e.KeyChar)
                    End If
                End If
        End Select
    End Sub

    Private Sub m_ActiveEditBox_Validating(sender As Object, e As CancelEventArgs) Handles m_ActiveEditBox.Validating
        ' Only the masked box is validated here. Text typed in multi-line mode is never parsed or
        ' range-checked in this handler.
        If (TypeOf (m_ActiveEditBox) Is MaskedTextBox) Then
            ' ValidateText parses the text into ValidatingType and returns Nothing when parsing
            ' fails. It also returns Nothing when ValidatingType is Nothing, so the Chars_Only and
            ' Chars_Numeric styles always take the Else branch below.
            m_Value = mtbInput.ValidateText()
            If Not (m_Value Is Nothing) Then
                m_Text = String.Format(m_FormatProvider, "{0:" & pr_FormatString & "}", m_Value)

                If pr_ControlStyle = Enums.ControlStyles.Numeric AndAlso Me.UseMinMax Then
                    ' The bounds are inclusive, so a value equal to MinValue or MaxValue passes.
                    ' For example, with 0 to 100, 100 is accepted and 101 is rejected.
                    If (m_Value < pr_MinValue) OrElse (m_Value > pr_MaxValue) Then
                        Me.FieldContainsError = True
                        If m_Value < pr_MinValue Then
                            Me.Value = pr_MinValue
                        Else
                            Me.Value = pr_MaxValue
                        End If
                        ' CInt rounds the bounds for display only, using banker's rounding. A
                        ' MaxValue of 2.5 is shown as 2.
                        RaiseEvent ValidationError("Ongeldige waarde (Geldige waarde: " & CInt(pr_MinValue).ToString & " t/m " & CInt(pr_MaxValue).ToString & ")")
                        ' Cancelling keeps focus in the edit box, and Validated is not raised.
                        e.Cancel = True
                    Else
                        Me.FieldContainsError = False
                    End If
                Else
                    ' This branch formats the raw box text rather than the parsed value.
                    m_Text = String.Format(m_FormatProvider, "{0:" & pr_FormatString & "}", m_ActiveEditBox.Text)
                    Me.FieldContainsError = False
                End If
                Me.Value = m_Text
                m_ActiveEditBox.Text = m_Text
            Else
                ' This branch is reached when parsing fails. Numeric with min/max falls back to
                ' MinValue, a failed time is cleared and flagged, a typed date that cannot be
                ' parsed follows InvalidDateAction, and every other style (and Set_To_Zero) is
                ' accepted with m_Value set to Nothing.
                If (pr_ControlStyle = Enums.ControlStyles.Numeric AndAlso Me.UseMinMax = True) Then
                    Me.Value = pr_MinValue
                    RaiseEvent ValidationError("Ongeldige waarde (Geldige waarde: " & CInt(pr_MinValue).ToString & " t/m " & CInt(pr_MaxValue).ToString & ")")
                    e.Cancel = True
                ElseIf pr_ControlStyle = Enums.ControlStyles.TimeField Then
                    Me.FieldContainsError = True
                    Me.Value = Nothing
                    RaiseEvent ValidationError("Ongeldige tijd")
                    e.Cancel = True
                ElseIf pr_ControlStyle = Enums.ControlStyles.DateField AndAlso pr_InvalidDateAction = Enums.InvalidDateActions.Set_Current_Date AndAlso mtbInput.MaskedTextProvider.AssignedEditPositionCount > 0 Then
                    Me.FieldContainsError = False
                    Me.Value = Today
                ElseIf pr_ControlStyle = Enums.ControlStyles.DateField AndAlso pr_InvalidDateAction = Enums.InvalidDateActions.Raise_Event AndAlso mtbInput.MaskedTextProvider.AssignedEditPositionCount > 0 Then
                    Me.FieldContainsError = True
                    Me.Value = Nothing
                    RaiseEvent ValidationError("Ongeldige datum")
                    e.Cancel = True
                Else
                    Me.FieldContainsError = False
                    Me.Value = m_Value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This hides Control.Focus so that callers focus the inner edit box.
    ''' </summary>
    Public Overloads Sub Focus()
        m_ActiveEditBox.Focus()
    End Sub

    Private Sub mtbInput_TypeValidationCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TypeValidationEventArgs) Handles mtbInput.TypeValidationCompleted
        Dim l_Bool As Boolean

        l_Bool = e.IsValidInput
    End Sub

    ''' <summary>
    ''' A disabled control always gets the system Control colour, whatever colour is requested.
    ''' </summary>
    Private Sub SetBackgroundColorControl(ByVal Color As Color, Optional ByRef Obj As Object = Nothing)
        If Obj Is Nothing Then
            If Not (Me.ActiveControl Is Nothing) Then
                If Me.ActiveControl.Enabled Then
                    Me.ActiveControl.BackColor = Color
                Else
                    Me.ActiveControl.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
                End If
            End If
        Else
            ' Obj is late-bound, so any object passed must expose Enabled and BackColor.
            If Obj.Enabled Then
                Obj.BackColor = Color
            Else
                Obj.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Control)
            End If
        End If
    End Sub

    Private Sub m_ActiveEditBox_Validated(sender As Object, e As EventArgs) Handles m_ActiveEditBox.Validated
        Select Case pr_ControlStyle
            Case Enums.ControlStyles.DateField, Enums.ControlStyles.TimeField
                Me.Value = g_GF.EigenCDate(m_ActiveEditBox.Text, False)
            Case Enums.ControlStyles.Numeric
                Me.Value = g_GF.EigenVal(m_ActiveEditBox.Text)
            Case Else
                Me.Value = m_ActiveEditBox.Text
        End Select

        ' The raw box text goes through the Value and Text setters, which parse it per
        ' ControlStyle before Validated is raised.
        Me.Value = m_ActiveEditBox.Text

        ' This is raised only when Validating was not cancelled.
        RaiseEvent Validated(Me, e)
    End Sub

End Class
