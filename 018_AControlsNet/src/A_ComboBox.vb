' A user control wraps a combo box (cbInput) with an optional description label on the left and a
' status icon between label and box. Public properties either pass straight through to cbInput or
' store a pr_ field and then re-run layout or colouring. Layout runs SetupLabel, then SetupIcon,
' then SetupTextbox, and each step reads the visibility and position the one before it set, so
' that order must hold. The background colour is chosen from focus, error and mandatory state.
' Selection changes are cached in m_Item and m_Value and re-raised as SelectionChanged.
Imports System.ComponentModel

Public Class A_ComboBox

#Region "VARIABLES"

    Private g_GF As New A_GlobalFunctions

    'properties
    Private pr_LabelShow As Boolean = False
    Private pr_LabelText As String = Me.Name
    ''' <summary>
    ''' Width in pixels given to the label when it is shown; the icon and the combo box start 5 px
    ''' to its right.
    ''' </summary>
    Private pr_LabelSpacing As Integer = 150

    Private pr_IconType As Enums.IconTypes = Enums.IconTypes.Blank

    Private pr_FieldMandatory As Boolean = False
    Private pr_FieldContainsError As Boolean = False

    Private pr_ColorBackground As Color = Color.White
    Private pr_ColorBackgroundError As Color = Color.LightSalmon
    Private pr_ColorBackgroundSelected As Color = Color.LightYellow
    Private pr_ColorBackgroundMandatory As Color = Color.Moccasin

    Private pr_FormatString As String = ""


    Private pr_ToolTip As String = ""

    Private pr_DataFieldName As String = ""
    Private pr_DataTableName As String = ""
    Private pr_DataType As Type = Nothing


    ''' <summary>
    ''' The Text getter returns this cached copy, not cbInput.Text, so typing into the box does not
    ''' change it.
    ''' </summary>
    Private m_Text As String = "" ' Mono cannot create a window whose Text is Nothing
    Private m_Item As Object
    ''' <summary>
    ''' Written both by the SelectedValue setter and by the SelectedValueChanged handler, so it
    ''' follows whichever ran last.
    ''' </summary>
    Private m_Value As Object

    ''' <summary>
    ''' Set and cleared by cbInput's focus events; while true, the selected colour wins over the
    ''' error and mandatory colours.
    ''' </summary>
    Private m_GotFocus As Boolean = False

    ''' <summary>
    ''' Attached to cbInput.FormatInfo in Load, so it takes effect once FormatString turns
    ''' formatting on.
    ''' </summary>
    Private m_FormatProvider As IXNOTIA_FormatProvider = New IXNOTIA_FormatProvider

#End Region

#Region "EVENTS"
    Public Delegate Sub ValidationErrorEventHandler(ByVal Message As String)
    Public Event ValidationError As ValidationErrorEventHandler

    ''' <summary>
    ''' Index is the inner combo's SelectedIndex at the moment of the change, -1 when nothing is
    ''' selected.
    ''' </summary>
    Public Delegate Sub SelectionChangedEventHandler(ByVal Index As Integer, Item As Object, Value As Object)
    Public Event SelectionChanged As SelectionChangedEventHandler
#End Region

    Private Sub A_ComboBox_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
        ' Focus given to the user control itself is passed on to the combo box, so typing goes
        ' straight into it.
        cbInput.Focus()
    End Sub

    ''' <summary>
    ''' Load runs after the designer has set the properties, so the label text and layout applied
    ''' here use their final values.
    ''' </summary>
    Private Sub A_ComboBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblDescription.Text = pr_LabelText
        cbInput.FormatInfo = m_FormatProvider

        SetupControl()
    End Sub


#Region "PROPERTIES"


    Public Property DataSource As Object
        Get
            Return cbInput.DataSource
        End Get
        Set(value As Object)
            cbInput.DataSource = value
        End Set
    End Property

    Public Property DisplayMember As String
        Get
            Return cbInput.DisplayMember
        End Get
        Set(value As String)
            cbInput.DisplayMember = value
        End Set
    End Property

    Public Property DropDownStyle As ComboBoxStyle
        Get
            Return cbInput.DropDownStyle
        End Get
        Set(value As ComboBoxStyle)
            cbInput.DropDownStyle = value
        End Set
    End Property

    Public Property ValueMember As String
        Get
            Return cbInput.ValueMember
        End Get
        Set(value As String)
            cbInput.ValueMember = value
        End Set
    End Property



    'LABEL

    Public Property LabelEnabled As Boolean
        Set(value As Boolean)
            pr_LabelShow = value
            SetupControl()
        End Set
        Get
            Return pr_LabelShow
        End Get
    End Property

    ''' <summary>
    ''' Only the text changes; the label width comes from LabelWidth, so no relayout is needed.
    ''' </summary>
    Public Property LabelText As String
        Set(value As String)
            pr_LabelText = value
            lblDescription.Text = pr_LabelText
        End Set
        Get
            Return pr_LabelText
        End Get
    End Property

    ''' <summary>
    ''' The Resize handler also calls this setter, so every resize reruns SetupControl.
    ''' </summary>
    Public Property LabelWidth As Integer
        Set(value As Integer)
            pr_LabelSpacing = value
            SetupControl()
        End Set
        Get
            Return pr_LabelSpacing
        End Get
    End Property


    'ICON

    Public Property IconType As Enums.IconTypes
        Set(value As Enums.IconTypes)
            pr_IconType = value

            ' Each case sets both the image and the background colour. Case Else covers None,
            ' which leaves the colour untouched.
            Select Case pr_IconType
                Case Enums.IconTypes.Error
                    pbIcon.Image = My.Resources.ShieldError
                    cbInput.BackColor = pr_ColorBackgroundError

                Case Enums.IconTypes.Exclamation
                    pbIcon.Image = My.Resources.ShieldWarning
                    cbInput.BackColor = pr_ColorBackgroundMandatory

                Case Enums.IconTypes.OK
                    pbIcon.Image = My.Resources.ShieldOk
                    cbInput.BackColor = pr_ColorBackground

                Case Enums.IconTypes.Question
                    pbIcon.Image = My.Resources.ShieldQuestion
                    cbInput.BackColor = pr_ColorBackground

                ' Blank is not None, so the icon box stays visible and keeps its space, just with
                ' no image.
                Case Enums.IconTypes.Blank
                    pbIcon.Image = Nothing
                    cbInput.BackColor = pr_ColorBackground

                Case Else
                    pbIcon.Image = Nothing
            End Select
            ' Layout reruns only when the icon's visibility must flip. Switching Error to OK keeps
            ' the layout. Switching Blank to None hides the icon, and the combo box widens by
            ' pbIcon.Width + 1.
            If (pbIcon.Visible And pr_IconType = Enums.IconTypes.None) OrElse (Not (pbIcon.Visible) And pr_IconType <> Enums.IconTypes.None) Then
                SetupIcon()
                SetupTextbox()
            End If

        End Set
        Get
            Return pr_IconType
        End Get
    End Property

    Public Property FieldMandatory As Boolean
        Set(value As Boolean)
            pr_FieldMandatory = value

            ' This also replaces any Error icon, so an error shown via the icon is cleared by
            ' setting this property.
            If pr_FieldMandatory Then
                IconType = Enums.IconTypes.Exclamation
            Else
                IconType = Enums.IconTypes.Blank
            End If

        End Set
        Get
            Return pr_FieldMandatory
        End Get
    End Property

    Public Property FieldContainsError As Boolean
        Set(value As Boolean)
            pr_FieldContainsError = value
            If pr_FieldContainsError Then
                IconType = Enums.IconTypes.Error
            Else
                ' Clearing the error re-applies the mandatory flag, so the icon falls back to
                ' Exclamation or Blank.
                FieldMandatory = pr_FieldMandatory
            End If
        End Set
        Get
            Return pr_FieldContainsError
        End Get
    End Property

    Public Property ColorBackground As Color
        Set(value As Color)
            pr_ColorBackground = value
            ' Storing the colour alone is not enough; SetBackgroundColor picks which colour
            ' applies from the current focus and state.
            SetBackgroundColor()
        End Set
        Get
            Return pr_ColorBackground
        End Get
    End Property

    Public Property ColorBackgroundError As Color
        Set(value As Color)
            pr_ColorBackgroundError = value
            SetBackgroundColor()
        End Set
        Get
            Return pr_ColorBackgroundError
        End Get
    End Property

    Public Property ColorBackgroundSelected As Color
        Set(value As Color)
            pr_ColorBackgroundSelected = value
            SetBackgroundColor()
        End Set
        Get
            Return pr_ColorBackgroundSelected
        End Get
    End Property

    Public Property ColorBackgroundMandatory As Color
        Set(value As Color)
            pr_ColorBackgroundMandatory = value
            SetBackgroundColor()
        End Set
        Get
            Return pr_ColorBackgroundMandatory
        End Get
    End Property

    Public Property FormatString As String
        Set(value As String)
            pr_FormatString = value

            ' Formatting is switched on only for a non-empty format string.
            cbInput.FormattingEnabled = Not (pr_FormatString = "")

            cbInput.FormatString = pr_FormatString
        End Set
        Get
            Return pr_FormatString
        End Get
    End Property


    <BrowsableAttribute(False)>
    Public Property Value As Object
        Set(value As Object)
            ' Routed through SelectedValue so that Nothing clears the selection; the getter reads
            ' the cached m_Value.
            Me.SelectedValue = value
        End Set
        Get
            Return m_Value
        End Get
    End Property

    <BrowsableAttribute(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Set(value As String)
            m_Text = value
            cbInput.Text = m_Text
        End Set
        Get
            Return m_Text
        End Get
    End Property

    Public Property SelectedValue() As Object
        Set(ByVal value As Object)
            m_Value = value

            ' Nothing is not passed on as a value; the selection is cleared through index -1. If
            ' cbInput's selection changes, its SelectedValueChanged handler then overwrites
            ' m_Value with the combo's own value.
            If value IsNot Nothing Then
                cbInput.SelectedValue = m_Value
            Else
                cbInput.SelectedIndex = -1
            End If
        End Set
        Get
            Return m_Value
        End Get
    End Property

    ReadOnly Property SelectedItem() As Object
        Get
            Return cbInput.SelectedItem
        End Get
    End Property

    Public Property SelectedIndex() As Integer
        Set(ByVal value As Integer)
            ' Out-of-range indexes, including -1, are silently ignored. With 3 items, 3 does
            ' nothing. Re-setting the current index is skipped, so no duplicate SelectionChanged
            ' is raised.
            If value >= 0 AndAlso value < cbInput.Items.Count AndAlso value <> cbInput.SelectedIndex Then
                cbInput.SelectedIndex = value
            End If
        End Set
        Get
            Return cbInput.SelectedIndex
        End Get
    End Property

    Public Property ToolTip As String
        Set(value As String)
            pr_ToolTip = value
        End Set
        Get
            Return pr_ToolTip
        End Get
    End Property

    Private Sub cbInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbInput.KeyDown
        ' SuppressKeyPress stops Enter from reaching the combo box. Focus moves on to the next
        ' control in the parent form's tab order.
        If (e.KeyData = Keys.Enter) Then
            e.SuppressKeyPress = True
            Me.ParentForm.SelectNextControl(Me, True, True, True, True)
        End If
    End Sub

    Private Sub A_ComboBox_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, cbInput.MouseEnter, lblDescription.MouseEnter, pbIcon.MouseEnter
        ' Hovering over any of the four parts shows the tooltip; an empty string shows nothing.
        If pr_ToolTip <> "" Then
            ToolTip1.Show(pr_ToolTip, Me)
        End If
    End Sub

    Public Property DataFieldName As String
        Set(value As String)
            ' Stored only; nothing in this class reads DataFieldName, DataTableName or DataType.
            pr_DataFieldName = value
        End Set
        Get
            Return pr_DataFieldName
        End Get
    End Property

    Public Property DataTableName As String
        Set(value As String)
            pr_DataTableName = value
        End Set
        Get
            Return pr_DataTableName
        End Get
    End Property

    <BrowsableAttribute(False)>
    Public Property DataType As Type
        Set(value As Type)
            pr_DataType = value
        End Set
        Get
            Return pr_DataType
        End Get
    End Property
#End Region

    Private Sub A_ComboBox_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Assigning LabelWidth its own value triggers its setter, so the combo box width keeps
        ' tracking the control's width.
        LabelWidth = pr_LabelSpacing
    End Sub

    Private Sub SetupControl()
        SetupLabel()
        SetupIcon()
        SetupTextbox()
    End Sub

    Private Sub SetupLabel()
        ' The label is always placed at x = 0 when shown.
        If pr_LabelShow Then
            lblDescription.Left = 0
            lblDescription.Width = pr_LabelSpacing
            lblDescription.Visible = True
        Else
            lblDescription.Visible = False
        End If
    End Sub

    Private Sub SetupIcon()
        ' The icon sits 5 px right of the label, or at x = 0 without one. With the default 150 px
        ' label, it sits at 155.
        If pr_IconType <> Enums.IconTypes.None Then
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
        Dim int_IconSpacing As Integer = 0

        ' The offset adds up the space used by the visible parts. Label width 150 gives 155; a 16
        ' px icon adds 17, so cbInput.Left is 172 and it fills the remaining Me.Width - 172.
        If lblDescription.Visible Then int_IconSpacing += lblDescription.Left + lblDescription.Width + 5
        If pbIcon.Visible Then int_IconSpacing += pbIcon.Width + 1

        cbInput.Left = int_IconSpacing
        cbInput.Width = Me.Width - int_IconSpacing


        'Textbox is getting structual height based on font size
        Me.MinimumSize = New Size(0, 20)
        ' The control's height is taken from the combo box, whose height depends on its font, so
        ' the control cannot be made taller than the box.
        Me.Height = cbInput.Height


        ' Re-assigning through the property re-applies FormattingEnabled and FormatString to
        ' cbInput after every layout.
        FormatString = pr_FormatString
    End Sub

    Private Sub SetBackgroundColor()
        ' The order sets the priority: focus, then error, then mandatory, then normal. Error
        ' counts either from the icon type or from the flag.
        If m_GotFocus Then
            cbInput.BackColor = pr_ColorBackgroundSelected
        ElseIf pr_IconType = Enums.IconTypes.Error OrElse pr_FieldContainsError Then
            cbInput.BackColor = pr_ColorBackgroundError
        ElseIf pr_IconType = Enums.IconTypes.Exclamation OrElse pr_FieldMandatory Then
            cbInput.BackColor = pr_ColorBackgroundMandatory
        Else
            cbInput.BackColor = pr_ColorBackground
        End If
    End Sub

    Private Sub cbInput_GotFocus(sender As Object, e As EventArgs) Handles cbInput.GotFocus
        ' The flag must be set before SetBackgroundColor runs, since that method reads it.
        m_GotFocus = True
        SetBackgroundColor()
    End Sub

    Private Sub cbInput_LostFocus(sender As Object, e As EventArgs) Handles cbInput.LostFocus
        m_GotFocus = False
        SetBackgroundColor()
    End Sub

    Private Sub cbInput_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbInput.Validating

    End Sub


    ''' <summary>
    ''' Overloads hides the base Focus, so callers of this class focus the combo box directly; it
    ''' returns no success value.
    ''' </summary>
    Public Overloads Sub Focus()
        cbInput.Focus()
    End Sub


    Private Sub cbInput_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbInput.SelectedValueChanged
        ' The item and value are cached before the event is raised, so handlers that read Value or
        ' SelectedValue see the new selection.
        m_Item = cbInput.SelectedItem
        m_Value = cbInput.SelectedValue

        RaiseEvent SelectionChanged(cbInput.SelectedIndex, m_Item, m_Value)
    End Sub

End Class
