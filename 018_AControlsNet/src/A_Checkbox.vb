''' <summary>
''' Wraps an inner checkbox, chkInput, with an optional description label and a status icon, laid
''' out left to right in a row that is always 20 pixels high. Setters for the label, label width and
''' icon call the layout routines in a fixed order: label first, then icon, then checkbox, because
''' each position depends on the visibility and width of the piece before it. FieldMandatory and
''' FieldContainsError drive both the icon and the background color through IconType. The focus
''' handlers switch in the selected color through SetBackgroundColor, which picks the color from all
''' of these states together. The checked state lives in m_Value, is synced both ways between the
''' Value property and chkInput, and is re-raised as this control's own CheckStateChanged event.
''' </summary>
Public Class A_Checkbox
    Private g_GF As New A_GlobalFunctions

    Dim pr_LabelShow As Boolean = False
    Dim pr_LabelText As String = Me.Name
    Dim pr_LabelSpacing As Integer = 150
    Dim pr_IconType As Enums.IconTypes = Enums.IconTypes.Blank
    Dim pr_FieldMandatory As Boolean = False
    Dim pr_FieldContainsError As Boolean = False
    Dim pr_ColorBackground As Color = Color.White
    Dim pr_ColorBackgroundError As Color = Color.LightSalmon
    Dim pr_ColorBackgroundSelected As Color = Color.LightYellow
    Dim pr_ColorBackgroundMandatory As Color = Color.Moccasin
    Dim pr_ToolTip As String = ""
    Dim pr_DataFieldName As String = ""
    Dim pr_DataTableName As String = ""
    Dim pr_DataType As Type = Nothing

    ''' <summary>
    ''' Holds a CheckState stored as Object and is written only by the Value setter and by the
    ''' chkInput CheckStateChanged handler.
    ''' </summary>
    Dim m_Value As Object
    ''' <summary>
    ''' True while chkInput has focus; SetBackgroundColor gives this flag priority over the error
    ''' and mandatory colors.
    ''' </summary>
    Dim m_GotFocus As Boolean = False

    Public Event ValidationError(ByVal Message As String)

    Public Event CheckStateChanged(ByVal CheckState As CheckState, ByVal Checked As Boolean)

    Private Sub A_Checkbox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Passes focus straight to the inner checkbox so that keyboard input always reaches
        ' chkInput.
        chkInput.Focus()

    End Sub

    Private Sub A_Checkbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblDescription.Text = pr_LabelText
        ' Layout runs here on Load, after the label text is applied, so it uses the size the
        ' control was given.
        SetupControl()

    End Sub

    Public Property LabelEnabled() As Boolean
        Get
            Return pr_LabelShow
        End Get
        Set(ByVal Value As Boolean)
            pr_LabelShow = Value
            ' Showing or hiding the label moves both the icon and the checkbox, so the whole row
            ' is laid out again.
            SetupControl()

        End Set



    End Property

    Public Property LabelText() As String
        Get
            Return pr_LabelText
        End Get
        Set(ByVal Value As String)
            pr_LabelText = Value
            ' Only the text changes here; the label's width comes from LabelWidth, so no layout is
            ' needed.
            lblDescription.Text = pr_LabelText

        End Set
    End Property

    Public Property LabelWidth() As Integer
        Get
            Return pr_LabelSpacing
        End Get
        Set(ByVal Value As Integer)
            pr_LabelSpacing = Value
            SetupControl()

        End Set
    End Property

    Public Property IconType() As Enums.IconTypes
        Get
            Return pr_IconType

        End Get
        Set(ByVal Value As Enums.IconTypes)
            pr_IconType = Value
            ' Each listed icon sets both the image and the matching background color; any other
            ' value, such as None, clears the image and leaves the color unchanged.
            Select Case pr_IconType
                Case Enums.IconTypes.Error
                    pbIcon.Image = My.Resources.ShieldError
                    chkInput.BackColor = pr_ColorBackgroundError
                Case Enums.IconTypes.Exclamation
                    pbIcon.Image = My.Resources.ShieldWarning
                    chkInput.BackColor = pr_ColorBackgroundMandatory
                Case Enums.IconTypes.OK
                    pbIcon.Image = My.Resources.ShieldOk
                    chkInput.BackColor = pr_ColorBackground
                Case Enums.IconTypes.Question
                    pbIcon.Image = My.Resources.ShieldQuestion
                    chkInput.BackColor = pr_ColorBackground
                Case Enums.IconTypes.Blank
                    pbIcon.Image = Nothing
                    chkInput.BackColor = pr_ColorBackground
                Case Else
                    pbIcon.Image = Nothing

            End Select
            ' Layout is redone only when the icon's visibility has to flip, that is, when it is
            ' shown but set to None or hidden but set to something else. For example, Blank to OK
            ' leaves the layout alone, while None to Blank shows the icon and moves the checkbox
            ' right by pbIcon.Width + 1.
            If (pbIcon.Visible = True And pr_IconType = Enums.IconTypes.None) _
                OrElse (pbIcon.Visible = False And pr_IconType <> Enums.IconTypes.None) Then
                SetupIcon()
                SetupTextbox()

            End If
        End Set

    End Property

    Public Property FieldMandatory() As Boolean
        Get
            Return pr_FieldMandatory

        End Get
        Set(ByVal Value As Boolean)
            pr_FieldMandatory = Value
            If pr_FieldMandatory Then
                ' The mandatory state is shown by the Exclamation icon, whose setter also applies
                ' the mandatory background.
                Me.IconType = Enums.IconTypes.Exclamation

            Else
                Me.IconType = Enums.IconTypes.Blank

            End If
        End Set
    End Property

    Public Property FieldContainsError() As Boolean
        Get
            Return pr_FieldContainsError

        End Get
        Set(ByVal Value As Boolean)
            pr_FieldContainsError = Value
            If pr_FieldContainsError Then
                Me.IconType = Enums.IconTypes.Error

            Else
                ' Clearing the error runs the mandatory setter again with the stored flag, which
                ' restores either Exclamation or Blank.
                Me.FieldMandatory = pr_FieldMandatory

            End If
        End Set
    End Property

    Public Property ColorBackground() As Color
        Get
            Return pr_ColorBackground

        End Get
        Set(ByVal Value As Color)
            pr_ColorBackground = Value
            ' Recomputes the current background from all states, so the new color shows at once if
            ' it applies now.
            SetBackgroundColor()

        End Set
    End Property

    Public Property ColorBackgroundError() As Color
        Get
            Return pr_ColorBackgroundError

        End Get
        Set(ByVal Value As Color)
            pr_ColorBackgroundError = Value
            SetBackgroundColor()

        End Set
    End Property

    Public Property ColorBackgroundSelected() As Color
        Get
            Return pr_ColorBackgroundSelected

        End Get
        Set(ByVal Value As Color)
            pr_ColorBackgroundSelected = Value
            SetBackgroundColor()

        End Set
    End Property

    Public Property ColorBackgroundMandatory() As Color
        Get
            Return pr_ColorBackgroundMandatory

        End Get
        Set(ByVal Value As Color)
            pr_ColorBackgroundMandatory = Value
            SetBackgroundColor()

        End Set
    End Property

    Public Property Value() As Boolean
        Get
            ' Returns True only for Checked; an Indeterminate state reads as False.
            Return (m_Value = CheckState.Checked)

        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                m_Value = CheckState.Checked

            Else
                m_Value = CheckState.Unchecked

            End If

            ' Assigning a different state makes chkInput raise CheckStateChanged, whose handler
            ' updates m_Value again and raises this control's event.
            chkInput.CheckState = m_Value
        End Set
    End Property

    Public Property ToolTip() As String
        Get
            Return pr_ToolTip

        End Get
        Set(ByVal Value As String)
            pr_ToolTip = Value
        End Set
    End Property

    Private Sub chkInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkInput.KeyDown
        ' Enter acts like Tab here. SuppressKeyPress stops the checkbox from receiving the key,
        ' and SelectNextControl moves forward through tab stops, into nested containers, and wraps
        ' around.
        If e.KeyData = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.ParentForm.SelectNextControl(Me, True, True, True, True)

        End If
    End Sub

    ''' <summary>
    ''' One handler covers the container and every child, so the tooltip appears wherever the mouse
    ''' enters.
    ''' </summary>
    Private Sub A_Checkbox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, chkInput.MouseEnter, pbIcon.MouseEnter, lblDescription.MouseEnter
        If pr_ToolTip <> "" Then
            ToolTip1.Show(pr_ToolTip, Me)

        End If

    End Sub

    Public Property DataFieldName() As String
        Get
            Return pr_DataFieldName

        End Get
        Set(ByVal Value As String)
            pr_DataFieldName = Value

        End Set
    End Property

    Public Property DataTableName() As String
        Get
            Return pr_DataTableName

        End Get
        Set(ByVal Value As String)
            pr_DataTableName = Value

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property DataType() As Type
        Get
            Return pr_DataType

        End Get
        Set(ByVal Value As Type)
            pr_DataType = Value

        End Set
    End Property

    Private Sub A_Checkbox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Assigning LabelWidth its own value runs SetupControl, so the checkbox width follows the
        ' new control width.
        LabelWidth = pr_LabelSpacing
    End Sub

    Private Sub SetupControl()
        ' This order is required because SetupIcon reads the label's visibility and SetupTextbox
        ' reads both the label and the icon.
        SetupLabel()
        SetupIcon()
        SetupTextbox()

    End Sub

    Private Sub SetupLabel()
        If pr_LabelShow Then
            lblDescription.Left = 0
            lblDescription.Width = pr_LabelSpacing
            lblDescription.Visible = True

        Else
            lblDescription.Visible = False

        End If

    End Sub

    Private Sub SetupIcon()
        If pr_IconType = Enums.IconTypes.None Then
            pbIcon.Visible = False

        Else
            If lblDescription.Visible Then
                ' Places the icon 5 pixels past the label's right edge.
                pbIcon.Left = lblDescription.Left + lblDescription.Width + 5

            Else
                pbIcon.Left = 0

            End If
            pbIcon.Visible = True

        End If

    End Sub

    Private Sub SetupTextbox()
        Dim Left As Integer = 0

        If lblDescription.Visible Then
            ' Example: a visible label 150 wide gives Left = 155; a visible icon then adds
            ' pbIcon.Width + 1. In a control 300 wide, the checkbox gets 300 minus that total.
            Left += lblDescription.Left + lblDescription.Width + 5

        End If
        If pbIcon.Visible Then
            Left += pbIcon.Width + 1

        End If

        chkInput.Left = Left
        chkInput.Width = Width - Left
        ' Pins the height to 20 whatever the designer or the parent sets.
        Me.MinimumSize = New Size(0, 20)
        Me.Height = 20

    End Sub

    Private Sub SetBackgroundColor()
        ' Priority order is focus, then error, then mandatory, then the plain background.
        If m_GotFocus Then
            chkInput.BackColor = pr_ColorBackgroundSelected

        ElseIf pr_IconType = Enums.IconTypes.Error _
            OrElse pr_FieldContainsError Then
            chkInput.BackColor = pr_ColorBackgroundError

        ElseIf pr_IconType = Enums.IconTypes.Exclamation _
            OrElse pr_FieldMandatory Then
            chkInput.BackColor = pr_ColorBackgroundMandatory

        Else
            chkInput.BackColor = pr_ColorBackground

        End If

    End Sub

    Private Sub chkInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInput.GotFocus
        m_GotFocus = True
        SetBackgroundColor()

    End Sub

    Private Sub chkInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInput.LostFocus
        m_GotFocus = False
        SetBackgroundColor()

    End Sub

    Private Sub chkInput_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkInput.Validating

    End Sub

    ''' <summary>
    ''' Shadows hides Control.Focus, so code that calls Focus on this control focuses the inner
    ''' checkbox instead.
    ''' </summary>
    Public Shadows Sub Focus()
        chkInput.Focus()

    End Sub

    Private Sub chkInput_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInput.CheckStateChanged
        ' Copies the new state before raising the event, so the Value getter already returns it
        ' inside any handler.
        m_Value = chkInput.CheckState

        RaiseEvent CheckStateChanged(m_Value, m_Value = CheckState.Checked)

    End Sub

End Class
