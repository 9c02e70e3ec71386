' Provides a progress indicator control with a message label and up to two progress rows, driven
' through IVoortgang. Each row has a determinate bar (pbcProgressN) and a marquee bar
' (mpbcProgressN); the Max setters decide which of the pair sits in the tlpMain cell, and Style
' decides which parts are visible. Callers set Style or Show, then push Max, Value, Step or text
' updates, and poll Cancel, which the keyboard hook raises on Escape or F4. The hook exists only
' while the control is visible or focused. When AllowRefocus is on, losing focus starts m_Timer,
' whose ticks pull focus back, and every property update stops the timer and refocuses at once.
Imports System.ComponentModel

Public Class UcVoortgangsIndicator
    Implements IVoortgang

    Private WithEvents m_Timer As New EcThreadSafeTimer(Me, 15000, False, True)    'timer om het form het focus te doen innemen als er iets aan de buitenkant van deze key parent gebeurt
    ''' <summary>
    ''' Starts as Geen so that the constructor's assignment of AlleenVoorgrond counts as a change
    ''' and the Style setter applies its visibility rules.
    ''' </summary>
    Private fStyle As EcVoortgangStyle = EcVoortgangStyle.Geen

    ''' <summary>
    ''' Created in VisibleChanged or GotFocus, and unhooked and cleared when the control is hidden,
    ''' loses focus or is disposed, so at most one instance is held.
    ''' </summary>
    Private WithEvents kbHook As EcKeyboardHook = Nothing
    Private m_allowRefocus As Boolean = False

    Public Property AllowRefocus() As Boolean Implements IVoortgang.AllowRefocus
        Get
            Return m_allowRefocus
        End Get
        Set(ByVal value As Boolean)
            m_allowRefocus = value
        End Set
    End Property

    ''' <summary>
    ''' Routes the standard Text property to Melding, so setting Text also updates the message label
    ''' and calls ReFocus.
    ''' </summary>
    Public Overrides Property Text() As String Implements IVoortgang.Text
        Get
            Return Melding
        End Get
        Set(ByVal value As String)
            Melding = value
        End Set
    End Property

    Public Property Titel As String Implements IVoortgang.Titel
        Get
            ' Returns Nothing while the control is not on a form, and the setter then does
            ' nothing.
            Return Me.ParentForm?.Text
        End Get
        Set(value As String)
            If Me.ParentForm IsNot Nothing Then Me.ParentForm.Text = value
        End Set
    End Property

    Public Property Melding() As String Implements IVoortgang.Melding
        Get
            Return Me.lblMelding.Text
        End Get
        Set(ByVal value As String)
            ' VB string equality treats Nothing and an empty string as equal, so assigning Nothing
            ' while the label text is already empty skips this block and leaves the label's
            ' visibility as it is.
            If Not lblMelding.Text = value Then
                If value IsNot Nothing Then
                    Me.lblMelding.Text = value
                    lblMelding.Visible = True
                Else
                    lblMelding.Visible = False
                    Me.lblMelding.Text = value
                End If
            End If
            ' Runs even when the text did not change.
            ReFocus()
        End Set
    End Property

    Public Property P1Omschrijving As String Implements IVoortgang.P1Omschrijving
        Get
            Return Me.lblProgress1.Text
        End Get
        Set(value As String)
            If Not Me.lblProgress1.Text = value Then
                If value IsNot Nothing Then
                    Me.lblProgress1.Text = value
                    lblProgress1.Visible = True
                Else
                    lblProgress1.Visible = False
                    Me.lblProgress1.Text = value
                End If
            End If
            ReFocus()
        End Set
    End Property

    Public Property P2Omschrijving As String Implements IVoortgang.P2Omschrijving
        Get
            Return Me.lblProgress2.Text
        End Get
        Set(value As String)
            If Not Me.lblProgress2.Text = value Then
                If value IsNot Nothing Then
                    Me.lblProgress2.Text = value
                    lblProgress2.Visible = True
                Else
                    lblProgress2.Visible = False
                    Me.lblProgress2.Text = value
                End If
            End If
            ReFocus()
        End Set
    End Property

    Public Property P1Min As Integer Implements IVoortgang.P1Min
        Get
            Return pbcProgress1.Properties.Minimum
        End Get
        Set(value As Integer)
            ' A minimum above the current maximum is ignored: with Max 100, setting 150 leaves
            ' Minimum unchanged. The current value is not re-clamped here.
            If value <= Me.P1Max Then pbcProgress1.Properties.Minimum = value
        End Set
    End Property

    Public Property P1Max As Integer Implements IVoortgang.P1Max
        Get
            Return Me.pbcProgress1.Properties.Maximum
        End Get
        Set(value As Integer)
            ' A maximum of zero or less leaves Maximum unchanged and swaps the marquee bar into
            ' the layout, so StepValueMax = 0 gives an indeterminate bar.
            If value > 0 Then
                Me.pbcProgress1.Properties.Maximum = value
                SetBarMode(1, False)
            Else
                SetBarMode(1, True)
            End If
            ' Pulls the value down to the new limit. With Max 100, Min 5 and value 30, setting 0
            ' requests 0, and P1Value clamps that to Minimum, giving 5.
            If Me.P1Value > value Then Me.P1Value = value
            ReFocus()
        End Set
    End Property

    Public Property P1Value As Integer Implements IVoortgang.P1Value
        Get
            Return CInt(Me.pbcProgress1.EditValue)
        End Get
        Set(value As Integer)
            If Me.pbcProgress1.EditValue <> value Then
                ' Out-of-range values are clamped rather than rejected: with Min 0 and Max 100,
                ' setting 150 stores 100 and setting -5 stores 0.
                If value >= Me.pbcProgress1.Properties.Minimum AndAlso value <= Me.pbcProgress1.Properties.Maximum Then
                    Me.pbcProgress1.EditValue = value
                ElseIf value > Me.pbcProgress1.Properties.Maximum Then
                    Me.pbcProgress1.EditValue = Me.pbcProgress1.Properties.Maximum
                Else
                    Me.pbcProgress1.EditValue = Me.pbcProgress1.Properties.Minimum
                End If
            End If
            ReFocus()
        End Set
    End Property

    Public Property P2Min As Integer Implements IVoortgang.P2Min
        Get
            Return pbcProgress2.Properties.Minimum
        End Get
        Set(value As Integer)
            If value <= Me.P2Max Then pbcProgress2.Properties.Minimum = value
        End Set
    End Property

    Public Property P2Max As Integer Implements IVoortgang.P2Max
        Get
            Return Me.pbcProgress2.Properties.Maximum
        End Get
        Set(value As Integer)
            If value > 0 Then
                Me.pbcProgress2.Properties.Maximum = value
                SetBarMode(2, False)
            Else
                SetBarMode(2, True)
            End If
            If Me.P2Value > value Then Me.P2Value = value
            ReFocus()
        End Set
    End Property

    Public Property P2Value As Integer Implements IVoortgang.P2Value
        Get
            Return CInt(Me.pbcProgress2.EditValue)
        End Get
        Set(value As Integer)
            If Me.pbcProgress2.EditValue <> value Then
                If value >= Me.pbcProgress2.Properties.Minimum AndAlso value <= Me.pbcProgress2.Properties.Maximum Then
                    Me.pbcProgress2.EditValue = value
                ElseIf value > Me.pbcProgress2.Properties.Maximum Then
                    Me.pbcProgress2.EditValue = Me.pbcProgress2.Properties.Maximum
                Else
                    Me.pbcProgress2.EditValue = Me.pbcProgress2.Properties.Minimum
                End If
            End If
            ReFocus()
        End Set
    End Property

    Public Property Cancel As Boolean Implements IVoortgang.Cancel
    Public Property BaseControl As Control Implements IVoortgang.BaseControl
    Public Property AutoDisableBaseControl As Boolean Implements IVoortgang.AutoDisableBaseControl

    Public ReadOnly Property IsVisible As Boolean Implements IVoortgang.IsVisible
        Get
            Return Me.Visible
        End Get
    End Property

    ''' <summary>
    ''' StepValue and StepValueMax are aliases for bar 1's value and maximum.
    ''' </summary>
    Public Property StepValue As Integer Implements IVoortgang.StepValue
        Get
            Return P1Value
        End Get
        Set(value As Integer)
            P1Value = value
        End Set
    End Property

    Public Property StepValueMax As Integer Implements IVoortgang.StepValueMax
        Get
            Return P1Max
        End Get
        Set(value As Integer)
            P1Max = value
        End Set
    End Property

    Public Property Style As EcVoortgangStyle Implements IVoortgang.Style
        Get
            Return Me.fStyle
        End Get
        Set(value As EcVoortgangStyle)
            If value <> Me.fStyle Then
                Me.fStyle = value
                ' Style only toggles visibility. Which bar of each pair is actually placed in
                ' tlpMain is decided by SetBarMode through the Max setters. Label visibility is
                ' recomputed from whether the label text is null or empty.
                If Me.fStyle = EcVoortgangStyle.AlleenVoorgrond Then
                    Me.lblProgress1.Visible = Not String.IsNullOrEmpty(Me.lblProgress1.Text)
                    Me.pbcProgress1.Visible = True
                    Me.mpbcProgress1.Visible = True
                    Me.lblProgress2.Visible = False
                    Me.pbcProgress2.Visible = False
                    Me.mpbcProgress2.Visible = False
                ElseIf Me.fStyle = EcVoortgangStyle.VoorgrondenAchtergrond Then
                    Me.lblProgress1.Visible = Not String.IsNullOrEmpty(Me.lblProgress1.Text)
                    Me.pbcProgress1.Visible = True
                    Me.mpbcProgress1.Visible = True
                    Me.lblProgress2.Visible = Not String.IsNullOrEmpty(Me.lblProgress2.Text)
                    Me.pbcProgress2.Visible = True
                    Me.mpbcProgress2.Visible = True
                ElseIf Me.fStyle = EcVoortgangStyle.Geen Then
                    Me.lblProgress1.Visible = False
                    Me.pbcProgress1.Visible = False
                    Me.mpbcProgress1.Visible = True
                    Me.lblProgress2.Visible = False
                    Me.pbcProgress2.Visible = False
                    Me.mpbcProgress2.Visible = False
                Else
                    Me.lblProgress1.Visible = False
                    Me.pbcProgress1.Visible = False
                    Me.mpbcProgress1.Visible = False
                    Me.lblProgress2.Visible = False
                    Me.pbcProgress2.Visible = False
                    Me.mpbcProgress2.Visible = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stops the refocus timer and releases the keyboard hook so neither outlives the control.
    ''' </summary>
    Private Sub UcVoortgangsIndicator_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me.m_Timer IsNot Nothing Then
            m_Timer.Stop()
            m_Timer = Nothing
        End If
        kbHook?.Unhook()
        kbHook = Nothing
    End Sub

    ''' <summary>
    ''' Keeps exactly one control of each pair in tlpMain: column 1, row 0 for bar 1 and row 1 for
    ''' bar 2. The Parent checks make repeated calls with the same mode no-ops. Any barNumber other
    ''' than 1 or 2 is ignored.
    ''' </summary>
    Private Sub SetBarMode(ByVal barNumber As Integer, ByVal isMarquee As Boolean)
        If barNumber = 1 Then
            If isMarquee Then
                If Me.pbcProgress1.Parent IsNot Nothing Then
                    ' Removing a control from its parent's collection clears its Parent, which is
                    ' what the checks above rely on the next time this runs.
                    tlpMain.Controls.Remove(pbcProgress1)
                End If
                If Me.mpbcProgress1.Parent Is Nothing Then tlpMain.Controls.Add(mpbcProgress1, 1, 0)
            Else
                If Me.mpbcProgress1.Parent IsNot Nothing Then
                    tlpMain.Controls.Remove(mpbcProgress1)
                End If
                If Me.pbcProgress1.Parent Is Nothing Then tlpMain.Controls.Add(pbcProgress1, 1, 0)
            End If
        ElseIf barNumber = 2 Then
            If isMarquee Then
                If Me.pbcProgress2.Parent IsNot Nothing Then
                    tlpMain.Controls.Remove(pbcProgress2)
                End If
                If Me.mpbcProgress2.Parent Is Nothing Then tlpMain.Controls.Add(mpbcProgress2, 1, 1)
            Else
                If Me.mpbcProgress2.Parent IsNot Nothing Then
                    tlpMain.Controls.Remove(mpbcProgress2)
                End If
                If Me.pbcProgress2.Parent Is Nothing Then tlpMain.Controls.Add(pbcProgress2, 1, 1)
            End If
        End If
    End Sub

    Public Sub New()
        Me.InitializeComponent()

        'velden (indirect) initialiseren
        Me.Cancel = False
        pbcProgress1.Properties.Step = 1
        Me.lblProgress1.Text = Nothing
        Me.lblProgress1.Visible = False
        pbcProgress2.Properties.Step = 1
        Me.lblProgress2.Text = Nothing
        Me.lblProgress2.Visible = False
        Me.Style = EcVoortgangStyle.AlleenVoorgrond
        ' Goes through Melding and ReFocus. AllowRefocus is still False at this point, so nothing
        ' is focused yet.
        Me.Text = Nothing


    End Sub

    ''' <summary>
    ''' Called by every setter that updates text or progress. It cancels any pending timer tick
    ''' started by LostFocus and takes focus immediately if visible. It does nothing unless
    ''' AllowRefocus is True.
    ''' </summary>
    Private Sub ReFocus()
        If Me.m_allowRefocus = True Then
            Me.m_Timer.Stop()
            'timer om het form het focus te doen innemen als er iets aan de buitenkant van deze key parent gebeurt
            If Me.Visible Then Me.Focus()
        End If
    End Sub

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_Timer.Tick
        If Me.Visible Then Me.Focus()
    End Sub


    ''' <summary>
    ''' Style is applied before the control becomes visible. Select then gives it focus, which
    ''' creates the keyboard hook through GotFocus if VisibleChanged has not already done so.
    ''' </summary>
    Public Overloads Sub Show(ByVal style As EcVoortgangStyle) Implements IVoortgang.Show
        Me.Style = style
        MyBase.Show()
        Me.Select()
    End Sub

    Public Overloads Sub Show() Implements IVoortgang.Show
        Me.Show(EcVoortgangStyle.AlleenVoorgrond)
    End Sub

    ''' <summary>
    ''' Hiding raises VisibleChanged, which unhooks the keyboard hook.
    ''' </summary>
    Public Overloads Sub Hide() Implements IVoortgang.Hide
        MyBase.Hide()
    End Sub

    ''' <summary>
    ''' Unlike the property setters, stepping and resetting do not call ReFocus.
    ''' </summary>
    Public Sub P1Step() Implements IVoortgang.P1Step
        pbcProgress1.PerformStep()
    End Sub

    Public Sub P2Step() Implements IVoortgang.P2Step
        pbcProgress2.PerformStep()
    End Sub

    Public Sub P1Reset() Implements IVoortgang.P1Reset
        pbcProgress1.EditValue = Me.pbcProgress1.Properties.Minimum
    End Sub

    Public Sub P2Reset() Implements IVoortgang.P2Reset
        pbcProgress2.EditValue = Me.pbcProgress2.Properties.Minimum
    End Sub

    ''' <summary>
    ''' Reacts only while this control is the parent form's active control, so Escape or F4 pressed
    ''' elsewhere does not cancel. Setting handled marks the key as consumed. This class sets Cancel
    ''' to True here and resets it to False only in the constructor, so callers that reuse the
    ''' control must clear it themselves.
    ''' </summary>
    Private Sub kbHook_KeyDown(Key As Keys, ByRef handled As Boolean) Handles kbHook.KeyDown
        If Me.ParentForm?.ActiveControl Is Me Then
            If Key = Keys.Escape OrElse Key = Keys.F4 Then
                handled = True
                Me.Cancel = True
            End If
        End If
    End Sub

    Private Sub tlpMain_SizeChanged(sender As Object, e As EventArgs)
    End Sub

    Private Function HasFocus() As Boolean
        For Each ctl As Control In Me.Controls
        Next
    End Function

    ''' <summary>
    ''' Ties the hook's lifetime to visibility: it is created once when shown and released when
    ''' hidden.
    ''' </summary>
    Private Sub UcVoortgangsIndicator_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If kbHook Is Nothing Then
                kbHook = New EcKeyboardHook
            End If
        Else
            kbHook?.Unhook()
            kbHook = Nothing
        End If
    End Sub

    Private Sub UcVoortgangsIndicator_Validating(sender As Object, e As CancelEventArgs) Handles Me.Validating
    End Sub

    Private Sub UcVoortgangsIndicator_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        If kbHook Is Nothing Then
            kbHook = New EcKeyboardHook
        End If
    End Sub

    ''' <summary>
    ''' Releases the hook whenever focus leaves, and when AllowRefocus is on, starts m_Timer so its
    ''' Tick handler can take focus back.
    ''' </summary>
    Private Sub UcVoortgangsIndicator_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        Me.kbHook?.Unhook()
        Me.kbHook = Nothing
        If m_allowRefocus = True Then m_Timer.Start()
    End Sub

End Class
