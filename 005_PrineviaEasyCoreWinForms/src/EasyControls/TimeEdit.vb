' Wraps the DevExpress time editor with designer defaults, a read-only label look, membership in a
' control group controller, and error and default value handling. String constants feed both the
' DefaultValue attributes on shadowed properties and the constructor, so values the constructor
' sets are not serialized by the designer. Entering the control clears EeException state, and
' invalid input is passed to EcGlobals.SetErrorText along with DialogOnError. In design mode each
' edit becomes DefaultValue, which SetDefault later restores at runtime while clearing the error
' text. Gaining focus is reported to FunctionKeysManager before base handling.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports Prinevia.EasyCore.EasyException

Namespace EasyControls
Partial Public Class TimeEdit
    'BaseControl
    Inherits DevExpress.XtraEditors.TimeEdit
    Implements UcDefaultInterface
    Implements UcLabelModeInterface

    ''' <summary>
    ''' Kept as strings so the same text can serve the DefaultValue attributes and be split in the
    ''' constructor; "100,22" becomes width 100, height 22.
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"
    Private Const C_EnterMoveNextControl As String = "True"
    'UcBaseControl

    Public Overridable ReadOnly Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property

    'UcBaseController
    Private m_controlGroupController As ucControlGroupController = Nothing
    ''' <summary>
    ''' Assigning Nothing or another controller removes this control from the current controller. A
    ''' different non-null value gets it added.
    ''' </summary>
    <ParenthesizePropertyName(True)> Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Reassigning the controller that is already set calls neither Remove nor Add, so the
            ' control is never added twice to the same controller.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then m_controlGroupController.Remove(Me)
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then m_controlGroupController.Remove(Me)
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    'UcLabelModeInterface
    Private m_labelMode As Boolean = False
    Private m_labelFont As Font
    <Browsable(False)>
    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), "false")>
    Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
        Get
            Return m_labelMode
        End Get
        Set(ByVal value As Boolean)
            ' VB Static locals in an instance member are kept per instance; they hold the settings
            ' saved on entering label mode until it is left again.
            Static oldBorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Static oldTabStop As Boolean
            Static oldButtonVisible As Boolean
            Static oldNullText As String
            ' Without this guard, setting True twice would overwrite the saved settings with the
            ' label-mode ones and they could not be restored.
            If m_labelMode <> value Then
                m_labelMode = value
                Me.SuspendLayout()
                If m_labelMode Then
                    oldBorderStyle = Properties.BorderStyle
                    oldTabStop = Me.TabStop
                    ' Requires the editor to have at least one button, as Buttons(0) is indexed
                    ' directly here and when leaving label mode.
                    oldButtonVisible = Properties.Buttons(0).Visible
                    oldNullText = Properties.NullText
                    Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                    Properties.AppearanceReadOnly.BorderColor = Color.Transparent
                    Properties.AppearanceReadOnly.Options.UseBorderColor = True
                    ' A new bold font is created from the read-only font and kept in m_labelFont
                    ' so it can be disposed once label mode ends.
                    m_labelFont = New Font(Properties.AppearanceReadOnly.Font, FontStyle.Bold)
                    Properties.AppearanceReadOnly.Font = m_labelFont
                    Me.BackColor = Color.Transparent
                    Properties.ReadOnly = True
                    Properties.AppearanceFocused.Options.UseBackColor = False
                    Me.TabStop = False
                    Properties.Buttons(0).Visible = False
                    Properties.NullText = ""
                Else
                    Properties.ReadOnly = False
                    ' The read-only appearance is reset to empty rather than restored, discarding
                    ' the transparent border and bold font set above.
                    Properties.AppearanceReadOnly.Assign(New DevExpress.Utils.AppearanceObject(DevExpress.Utils.AppearanceDefault.Empty))
                    ' Disposed only after the appearance no longer refers to it.
                    If m_labelFont IsNot Nothing Then m_labelFont.Dispose()
                    Properties.BorderStyle = oldBorderStyle
                    ' Nothing for a Color is Color.Empty, so the focused back color is used again
                    ' only if one has been set.
                    Properties.AppearanceFocused.Options.UseBackColor = Not (Properties.AppearanceFocused.BackColor = Nothing)
                    Me.TabStop = oldTabStop
                    Properties.Buttons(0).Visible = oldButtonVisible
                    ' Resets to Empty instead of restoring the earlier back color, so the control
                    ' falls back to its inherited color.
                    Me.BackColor = Color.Empty
                    Properties.NullText = oldNullText
                End If
                Me.ResumeLayout()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The shadowed properties below only pass through to the base and exist to carry DefaultValue
    ''' attributes matching the constructor.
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

    Private Const C_DialogOnError As String = "False"
    Private m_dialogOnError As Boolean
    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), C_DialogOnError)>
    Public Property DialogOnError As Boolean
        Get
            Return m_dialogOnError
        End Get
        Set(value As Boolean)
            m_dialogOnError = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'Begin default values
        Size = New Size(C_DefaultSize.Split(","c)(0), C_DefaultSize.Split(","c)(1))
        ' The string parts are converted implicitly to Integer; "0,22" gives minimum width 0 and
        ' height 22.
        MinimumSize = New Size(C_DefaultMinimumSize.Split(","c)(0), C_DefaultMinimumSize.Split(","c)(1))

        ' Padding takes left, top, right, bottom, so "3,1,3,1" means 3 left and right, 1 top and
        ' bottom.
        Margin = New Padding(C_DefaultMargin.Split(","c)(0), C_DefaultMargin.Split(","c)(1), C_DefaultMargin.Split(","c)(2), C_DefaultMargin.Split(","c)(3))

        'fPropertiesTimeEdit
        Properties.MaskSettings.Set("useAdvancingCaret", True)
        ' Buffered mode in DevExpress raises EditValueChanged after a delay rather than on every
        ' keystroke.
        Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered

        ' The string "True" is converted implicitly to the Boolean True.
        EnterMoveNextControl = C_EnterMoveNextControl

        'Begin default values
        DialogOnError = C_DialogOnError
    End Sub


#Region "eventhandlers"

    Private Sub timeedit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Clears exception state held by EeException whenever the user enters the field.
        EeException.ClearException()
    End Sub

    Private Sub timeedit_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles MyBase.InvalidValue
        ' DialogOnError decides, via EcGlobals, how the invalid value error is reported.
        EcGlobals.SetErrorText(e, DialogOnError)
    End Sub

    '19-05-2005
    '29-01-2006 Don't skip mask-character
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The handler is wired to Me.KeyDown, so sender is this same control.
        Dim xTimeEdit = DirectCast(sender, TimeEdit)
        Dim selectedNumber As Integer
        ' On Backspace with a non-empty selection past the start that parses as an integer of at
        ' most 1, such as "0", the caret moves one place left without deleting and the key is
        ' swallowed; selected "0" at position 3 leaves the caret at 2.
        If e.KeyCode = Keys.Back AndAlso xTimeEdit.SelectionStart > 0 AndAlso xTimeEdit.SelectedText.Length > 0 AndAlso Integer.TryParse(xTimeEdit.SelectedText, selectedNumber) AndAlso selectedNumber <= 1 Then
            xTimeEdit.SelectionStart = xTimeEdit.SelectionStart - 1
            xTimeEdit.SelectionLength = 0
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Value restored by SetDefault; set from EditValue while in the designer.
    ''' </summary>
    Public Property [DefaultValue] As Object Implements UcDefaultInterface.DefaultValue

    Private Sub ctrlEditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.EditValueChanged
        ' Limited to design mode so runtime edits never change the default.
        If DesignMode Then 'Change Default-value.
            DefaultValue = EditValue
        End If
    End Sub

    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
        EditValue = DefaultValue
        ' Also clears error text left behind by an earlier invalid value.
        MyBase.ErrorText = String.Empty
    End Sub

#End Region

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub


End Class
End Namespace
