' Shows a progress indicator with two progress bars, a title, a message and a cancel flag, in one
' of two ways chosen by Show. When a base control is set, a UcVoortgangsIndicator is created on
' the calling thread and centred inside that control, and the containing form can be disabled
' until Hide. Without a base control, a BackgroundWorker builds a borderless topmost FrmBaseDevX
' that holds the indicator, and it pumps that window's messages on the worker thread until Hide
' cancels it. Settings are kept in fields, so they can be set before Show and are copied into each
' new indicator; the setters also forward them to a live indicator, using Invoke when it belongs
' to the other thread. Step, reset and redraw calls do nothing until Show has created an
' indicator, and Hide or Dispose tears it down.
Imports DevExpress.XtraEditors
Imports Prinevia.EasyCore
Public Class EcVoortgangsIndicator
    Implements IVoortgang, IDisposable

    ''' <summary>
    ''' Win32 values for SetWindowPos: -1 is the HWND_TOPMOST insert-after handle, and the flags
    ''' keep the current size and position, avoid activating the window and make sure it is shown.
    ''' </summary>
    Private Const HWND_TOPMOST As Integer = -1
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    Private Const SWP_NOACTIVATE As Integer = &H10&
    Private Const SWP_SHOWWINDOW As Integer = &H40&

    Public ReadOnly Property IsVisible As Boolean Implements IVoortgang.IsVisible
        Get
            ' False when no indicator exists, which is the case before Show and after Hide;
            ' otherwise this is the indicator's own Visible flag.
            Return m_ProgressBar Is Nothing = False AndAlso m_ProgressBar.Visible
        End Get
    End Property

    ''' <summary>
    ''' Win32 call used only by m_Frm_LostFocus to push the worker-thread window back to the top of
    ''' the z-order.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "User32" (ByVal hWnd As IntPtr,
                                                        ByVal hWndInsertAfter As IntPtr,
                                                        ByVal X As Integer,
                                                        ByVal Y As Integer,
                                                        ByVal cx As Integer,
                                                        ByVal cy As Integer,
                                                        ByVal uFlags As Integer) _
     As Boolean


    ''' <summary>
    ''' Created for each threaded Show and released in RunWorkerCompleted, so Nothing means no
    ''' threaded indicator is running or starting. WithEvents ties DoWork and RunWorkerCompleted to
    ''' the handlers below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker


    ' Methods used here to align the two threads.
    Private m_WaitEvent As New System.Threading.ManualResetEvent(False)
    ''' <summary>
    ''' Set by DoWork once the form is shown; Show blocks on it so that the indicator exists before
    ''' Show returns and the setters can reach it.
    ''' </summary>
    Private m_WaitForThreadStartEvent As New System.Threading.ManualResetEvent(False)

    ''' <summary>
    ''' Control to embed the indicator in; Nothing makes Show use the threaded, separate-window
    ''' mode.
    ''' </summary>
    Private m_baseControl As Control = Nothing
    ''' <summary>
    ''' Control that had focus when the base form was disabled; focus is restored to it and the
    ''' field is cleared when the form is re-enabled.
    ''' </summary>
    Private m_activeBaseControl As Control = Nothing
    ''' <summary>
    ''' The live indicator, or Nothing. In embedded mode it belongs to the caller's thread and in
    ''' threaded mode to the worker thread, which is why each forwarding access checks
    ''' InvokeRequired.
    ''' </summary>
    Private m_ProgressBar As UcVoortgangsIndicator = Nothing
    ''' <summary>
    ''' Borderless window used only in threaded mode; WithEvents lets its LostFocus handler keep it
    ''' topmost.
    ''' </summary>
    Private WithEvents m_Frm As FrmBaseDevX
    ''' <summary>
    ''' SetBaseEnabled disables and later re-enables the base control's form only when this is True.
    ''' </summary>
    Private m_autoDisableBaseControl As Boolean = False
    Private m_allowRefocus As Boolean = False

    ''' <summary>
    ''' Leaves BaseControl Nothing, so Show will use the threaded window unless BaseControl is set
    ''' first.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(basecontrol As Control,
                   autoDisableBaseControl As Boolean)
        Me.BaseControl = basecontrol
        Me.AutoDisableBaseControl = autoDisableBaseControl
    End Sub

    Public Property BaseControl As Control Implements IVoortgang.BaseControl
        Get
            Return m_baseControl
        End Get
        Set(value As Control)
            m_baseControl = value
        End Set
    End Property

    Public Property AutoDisableBaseControl As Boolean Implements IVoortgang.AutoDisableBaseControl
        Get
            Return m_autoDisableBaseControl
        End Get
        Set(value As Boolean)
            m_autoDisableBaseControl = value
        End Set
    End Property

    Public Property AllowRefocus As Boolean Implements IVoortgang.AllowRefocus
        Get
            Return m_allowRefocus
        End Get
        Set(value As Boolean)
            m_allowRefocus = value
            ' Same pattern as the other setters: the field keeps the value for the next indicator
            ' that Show or DoWork creates, and a live indicator receives it through Invoke when it
            ' was created on another thread.
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.AllowRefocus = value
                                         End Sub)
                Else
                    m_ProgressBar.AllowRefocus = value
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Alias for the first bar's maximum, with the same caching and forwarding as P1Max.
    ''' </summary>
    Public Property StepValueMax As Integer Implements IVoortgang.StepValueMax

        Get
            Return Me.P1Max
        End Get
        Set(value As Integer)
            Me.P1Max = value
        End Set

    End Property


    ''' <summary>
    ''' Alias for P1Value, so an unchanged value is ignored here as well.
    ''' </summary>
    Public Property StepValue As Integer Implements IVoortgang.StepValue
        Get
            Return Me.P1Value
        End Get
        Set(value As Integer)
            Me.P1Value = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by Text and Melding, and used as the caption of the threaded form when it is built.
    ''' </summary>
    Private m_text As String

    Public Property Text As String Implements IVoortgang.Text
        Get
            Return m_text
        End Get
        Set(value As String)
            ' Unlike Melding, Text forwards only when the value actually changes.
            If m_text <> value Then
                m_text = value
                If m_ProgressBar Is Nothing = False Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub()
                                                 m_ProgressBar.Melding = value
                                             End Sub)
                    Else
                        m_ProgressBar.Melding = value
                    End If
                End If
            End If
        End Set
    End Property

    Private m_Titel As String

    Public Property Titel As String Implements IVoortgang.Titel
        Get
            Return m_Titel
        End Get
        Set(value As String)
            m_Titel = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.Titel = value
                                         End Sub)
                Else
                    m_ProgressBar.Titel = value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same m_text as Text, so the two are one value; this setter forwards
    ''' even when the value is unchanged.
    ''' </summary>
    Public Property Melding As String Implements IVoortgang.Melding
        Get
            Return m_text
        End Get
        Set(value As String)
            m_text = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.Melding = value
                                         End Sub)
                Else
                    m_ProgressBar.Melding = value
                End If
            End If
        End Set
    End Property


    Private m_P1Omschrijving As String

    Public Property P1Omschrijving As String Implements IVoortgang.P1Omschrijving
        Get
            Return m_P1Omschrijving
        End Get
        Set(value As String)
            ' Only a changed description is stored and forwarded, and the forced redraw makes it
            ' visible even while the caller keeps the UI thread busy.
            If value <> m_P1Omschrijving Then
                m_P1Omschrijving = value
                If m_ProgressBar Is Nothing = False Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub()
                                                 m_ProgressBar.P1Omschrijving = value
                                             End Sub)
                    Else
                        m_ProgressBar.P1Omschrijving = value
                    End If
                    ForceRedraw()
                End If
            End If
        End Set
    End Property

    Private m_P2Omschrijving As String

    Public Property P2Omschrijving As String Implements IVoortgang.P2Omschrijving
        Get
            Return m_P2Omschrijving
        End Get
        Set(value As String)
            If value <> m_P2Omschrijving Then
                m_P2Omschrijving = value
                If m_ProgressBar Is Nothing = False Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub()
                                                 m_ProgressBar.P2Omschrijving = value
                                             End Sub)
                    Else
                        m_ProgressBar.P2Omschrijving = value
                    End If
                    ForceRedraw()
                End If
            End If
        End Set
    End Property

    Private m_P1Min As Integer

    Public Property P1Min As Integer Implements IVoortgang.P1Min
        Get
            Return m_P1Min
        End Get
        Set(value As Integer)
            m_P1Min = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.P1Min = value
                                         End Sub)
                Else
                    m_ProgressBar.P1Min = value
                End If
            End If
        End Set
    End Property

    Private m_P2Min As Integer

    Public Property P2Min As Integer Implements IVoortgang.P2Min
        Get
            Return m_P2Min
        End Get
        Set(value As Integer)
            m_P2Min = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.P2Min = value
                                         End Sub)
                Else
                    m_ProgressBar.P2Min = value
                End If
            End If
        End Set
    End Property

    Private m_P1Max As Integer

    Public Property P1Max As Integer Implements IVoortgang.P1Max
        Get
            Return m_P1Max
        End Get
        Set(value As Integer)
            m_P1Max = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.P1Max = value
                                         End Sub)
                Else
                    m_ProgressBar.P1Max = value
                End If
            End If
        End Set
    End Property

    Private m_P2Max As Integer

    Public Property P2Max As Integer Implements IVoortgang.P2Max
        Get
            Return m_P2Max
        End Get
        Set(value As Integer)
            m_P2Max = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.P2Max = value
                                         End Sub)
                Else
                    m_ProgressBar.P2Max = value
                End If
            End If
        End Set
    End Property

    Private m_P1Value As Integer

    Public Property P1Value As Integer Implements IVoortgang.P1Value
        Get
            Return m_P1Value
        End Get
        Set(value As Integer)
            ' Skipping equal values avoids a cross-thread Invoke and a repaint for every unchanged
            ' update.
            If m_P1Value <> value Then
                m_P1Value = value
                If m_ProgressBar Is Nothing = False Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub()
                                                 m_ProgressBar.P1Value = value
                                             End Sub)
                    Else
                        m_ProgressBar.P1Value = value
                    End If
                    ' Repaints at once instead of waiting for a paint message, which is not
                    ' processed while the UI thread is busy with the caller's work.
                    ForceRedraw()
                End If
            End If
        End Set
    End Property


    Private m_P2Value As Integer

    Public Property P2Value As Integer Implements IVoortgang.P2Value
        Get
            Return m_P2Value
        End Get
        Set(value As Integer)
            If m_P2Value <> value Then
                m_P2Value = value
                If m_ProgressBar Is Nothing = False Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub()
                                                 m_ProgressBar.P2Value = value
                                             End Sub)
                    Else
                        m_ProgressBar.P2Value = value
                    End If
                    ForceRedraw()
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Reads the indicator's own Cancel flag, so a cancel made in the indicator is seen here. With
    ''' no indicator the getter returns False, and the setter stores nothing, so a value set before
    ''' Show does not reach the indicator.
    ''' </summary>
    Public Property Cancel As Boolean Implements IVoortgang.Cancel
        Get
            If m_ProgressBar Is Nothing = False Then
                Return m_ProgressBar.Cancel
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.Cancel = value
                                         End Sub)
                Else
                    m_ProgressBar.Cancel = value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Default style until Show overwrites it with its argument.
    ''' </summary>
    Private m_Style As EcVoortgangStyle = EcVoortgangStyle.Werk

    Public Property Style As EcVoortgangStyle Implements IVoortgang.Style
        Get
            Return m_Style
        End Get
        Set(value As EcVoortgangStyle)
            m_Style = value
            If m_ProgressBar Is Nothing = False Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub()
                                             m_ProgressBar.Style = value
                                         End Sub)
                Else
                    m_ProgressBar.Style = value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' In threaded mode this only asks the worker to stop and wakes its wait, so Hide returns
    ''' before the form is gone; the worker then removes and disposes the indicator and the form.
    ''' Without a worker, the indicator is torn down directly, on its own thread if needed.
    ''' </summary>
    Public Sub Hide()
        If BackgroundWorker1 Is Nothing = False Then
            ' A second cancel, or a cancel of an idle worker, is skipped. Setting m_WaitEvent cuts
            ' the worker's 10 ms wait short, so its loop sees the cancellation at once.
            If BackgroundWorker1.CancellationPending = False AndAlso BackgroundWorker1.IsBusy Then
                BackgroundWorker1.CancelAsync()
                m_WaitEvent.Set()
            End If
        Else
            ' With no indicator, the null-conditional yields Nothing, which If treats as False, so
            ' DoHide still runs and re-enables the base form.
            If m_ProgressBar?.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         DoHide()
                                     End Sub)
            Else
                DoHide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared teardown for both modes. It detaches the indicator from the base control and
    ''' re-enables the base form, then hides and disposes the indicator. It is called from Hide, or
    ''' at the end of DoWork on the worker thread.
    ''' </summary>
    Private Sub DoHide()
        If m_baseControl Is Nothing = False Then
            If m_ProgressBar Is Nothing = False Then
                m_baseControl.Controls.Remove(m_ProgressBar)
            End If
            SetBaseEnabled(True)
        End If
        If m_ProgressBar Is Nothing = False Then
            ' Errors while hiding or disposing are swallowed, and Finally always clears the field,
            ' so IsVisible, Cancel and the setters see no indicator afterwards.
            Try
                m_ProgressBar.Hide()
                m_ProgressBar.Dispose()
            Catch ex As Exception
            Finally
                m_ProgressBar = Nothing
            End Try
            ' Lets pending paint messages run, so the area under the removed indicator is redrawn.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and owns the threaded window for its whole life. It builds the
    ''' indicator and the form here so their handles belong to this thread, copies the cached
    ''' settings in, shows the form, signals Show, and then pumps messages until it is cancelled.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        m_ProgressBar = New UcVoortgangsIndicator
        m_ProgressBar.AllowRefocus = m_allowRefocus
        m_ProgressBar.Style = m_Style
        m_ProgressBar.Melding = m_text
        m_ProgressBar.Titel = m_Titel

        m_ProgressBar.P1Min = m_P1Min
        m_ProgressBar.P1Max = m_P1Max
        m_ProgressBar.P1Omschrijving = m_P1Omschrijving
        m_ProgressBar.P1Value = m_P1Value
        m_ProgressBar.P2Min = m_P2Min
        m_ProgressBar.P2Max = m_P2Max
        m_ProgressBar.P2Omschrijving = m_P2Omschrijving
        m_ProgressBar.P2Value = m_P2Value


        ' Zero padding and margin, together with AutoSize in GrowAndShrink mode, make the
        ' borderless form fit the indicator exactly; the 100x100 size is only a starting point.
        m_ProgressBar.Padding = New Padding(0)
        m_ProgressBar.Margin = New Padding(0)

        m_Frm = New FrmBaseDevX
        m_Frm.Size = New System.Drawing.Size(100, 100)
        m_Frm.AutoSize = True
        m_Frm.AutoSizeMode = AutoSizeMode.GrowAndShrink
        m_Frm.Padding = New Padding(0)
        m_Frm.Margin = New Padding(0)

        m_Frm.StartPosition = FormStartPosition.CenterScreen
        m_Frm.Text = m_text
        m_Frm.FormBorderStyle = FormBorderStyle.None
        m_Frm.TopMost = True
        m_Frm.TopLevel = True
        m_Frm.Controls.Add(m_ProgressBar)


        m_Frm.Show()
        ' Show is blocked on this event, and setting it only after m_Frm.Show means the indicator
        ' exists before Show returns.
        m_WaitForThreadStartEvent.Set()

        ' DoEvents pumps the form's messages on this thread. Resetting the event and then waiting
        ' up to 10 ms throttles the loop, and Hide sets the event to wake it early. Each round
        ' checks CancellationPending, which Hide sets through CancelAsync.
        Do
            Application.DoEvents()
            m_WaitEvent.Reset()
            m_WaitEvent.WaitOne(10)
        Loop While BackgroundWorker1.CancellationPending = False

        ' This mode is only chosen when no base control is set, so DoHide normally just disposes
        ' the indicator here; the form is then hidden and disposed on the thread that created it.
        DoHide()
        m_Frm.Hide()
        m_Frm.Dispose()

    End Sub

    ''' <summary>
    ''' Whenever the form loses focus, it is put back above all non-topmost windows without being
    ''' moved, resized or activated, so the user's active window keeps focus.
    ''' </summary>
    Private Sub m_Frm_LostFocus(sender As Object, e As EventArgs) Handles m_Frm.LostFocus
        SetWindowPos(m_Frm.Handle, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE Or SWP_NOACTIVATE Or SWP_SHOWWINDOW)
    End Sub

    ''' <summary>
    ''' Disables (False) or re-enables (True) the form that holds the base control. It acts only
    ''' when AutoDisableBaseControl is set and a base control exists, and not while a
    ''' UcBaseFunctionkeysDevX base reports IsClosing. The Static frm, kept per instance between
    ''' calls, remembers which form was disabled, so enabling touches only that form and does
    ''' nothing if none was disabled.
    ''' </summary>
    Private Sub SetBaseEnabled(enabling As Boolean)
        Static frm As Form = Nothing
        If m_autoDisableBaseControl Then
            If m_baseControl Is Nothing = False Then
                Dim closing As Boolean = False
                If TypeOf m_baseControl Is UcBaseFunctionkeysDevX Then
                    Dim uc As UcBaseFunctionkeysDevX = m_baseControl
                    closing = uc.IsClosing
                End If
                If closing = False Then
                    If enabling Then
                        If frm Is Nothing = False Then
                            ' IsDisposed is checked again inside the Invoke because the form can
                            ' be disposed between the check and the marshalled call; an
                            ' ObjectDisposedException from Invoke itself is ignored.
                            Try
                                If frm Is Nothing = False AndAlso frm.IsDisposed = False Then
                                    If frm.InvokeRequired Then
                                        frm.Invoke(Sub()
                                                       If frm Is Nothing = False AndAlso frm.IsDisposed = False Then
                                                           frm.Enabled = True
                                                       End If
                                                   End Sub)
                                    Else
                                        frm.Enabled = True
                                    End If
                                End If
                            Catch ex As ObjectDisposedException

                            End Try
                            ' Focus goes back to the control that had it before disabling. Focus
                            ' is tried first, and Select is used when the control cannot take
                            ' focus but can be selected.
                            If m_activeBaseControl Is Nothing = False AndAlso m_activeBaseControl.IsDisposed = False Then
                                Try
                                    If m_activeBaseControl.InvokeRequired Then
                                        m_activeBaseControl.Invoke(Sub()
                                                                       If m_activeBaseControl Is Nothing = False AndAlso m_activeBaseControl.IsDisposed = False Then
                                                                           If m_activeBaseControl.CanFocus Then
                                                                               m_activeBaseControl.Focus()
                                                                           ElseIf m_activeBaseControl.CanSelect Then
                                                                               m_activeBaseControl.Select()
                                                                           End If
                                                                       End If
                                                                   End Sub)
                                    Else
                                        If m_activeBaseControl.CanFocus Then
                                            m_activeBaseControl.Focus()
                                        ElseIf m_activeBaseControl.CanSelect Then
                                            m_activeBaseControl.Select()
                                        End If
                                    End If
                                Catch ex As ObjectDisposedException
                                End Try
                            End If
                            ' Clearing both fields means a second enable call does nothing until
                            ' the next disable.
                            m_activeBaseControl = Nothing
                            frm = Nothing
                        End If
                    Else
                        ' Falls back to the global parent form when the base control is not on a
                        ' form.
                        frm = m_baseControl.FindForm
                        If frm Is Nothing Then
                            frm = GlobalFunctions.GetGlobalParentForm()
                        End If
                        If frm Is Nothing = False Then
                            ' Recorded before the form is disabled, so that the enabling branch
                            ' can restore focus to it.
                            m_activeBaseControl = GlobalFunctions.GetFocusedControl()
                        Else
                            m_activeBaseControl = Nothing
                        End If
                        Try
                            If frm Is Nothing = False AndAlso frm.IsDisposed = False Then
                                If frm.InvokeRequired Then
                                    frm.Invoke(Sub()
                                                   If frm Is Nothing = False AndAlso frm.IsDisposed = False Then
                                                       frm.Enabled = False
                                                   End If
                                               End Sub)
                                Else
                                    frm.Enabled = False
                                End If
                            End If
                        Catch ex As ObjectDisposedException
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the indicator with the default Werk style.
    ''' </summary>
    Public Sub Show() Implements IVoortgang.Show
        Show(EcVoortgangStyle.Werk)
    End Sub


    ''' <summary>
    ''' Chooses the mode by BaseControl: embedded in the base control on this thread, or a separate
    ''' window on a worker thread. Both paths copy the cached fields into a new indicator, so
    ''' settings made before Show take effect.
    ''' </summary>
    Public Sub Show(style As EcVoortgangStyle) Implements IVoortgang.Show

        m_Style = style
        If m_baseControl Is Nothing = False Then
            ' The base form is disabled before the new indicator is added, and any previous
            ' indicator is disposed, so only one is embedded at a time.
            SetBaseEnabled(False)
            If m_ProgressBar Is Nothing = False Then
                m_ProgressBar.Hide()
                m_ProgressBar.Dispose()
                m_ProgressBar = Nothing
            End If
            m_ProgressBar = New UcVoortgangsIndicator

            ' A narrow base control gets an indicator 90% of its width; for example, a 300 px base
            ' with a 400 px indicator gives a minimum and actual width of 270. The Double result
            ' is converted to Integer implicitly.
            If m_baseControl.Width < m_ProgressBar.Width Then
                m_ProgressBar.MinimumSize = New System.Drawing.Size(0.9 * m_baseControl.Width, m_ProgressBar.MinimumSize.Height)
                m_ProgressBar.Width = m_ProgressBar.MinimumSize.Width
            End If
            m_ProgressBar.Style = m_Style
            m_ProgressBar.AllowRefocus = m_allowRefocus

            m_ProgressBar.P1Min = m_P1Min
            m_ProgressBar.P1Max = m_P1Max
            m_ProgressBar.P1Value = m_P1Value
            m_ProgressBar.P1Omschrijving = m_P1Omschrijving

            m_ProgressBar.P2Min = m_P2Min
            m_ProgressBar.P2Max = m_P2Max
            m_ProgressBar.P2Value = m_P2Value
            m_ProgressBar.P2Omschrijving = m_P2Omschrijving

            m_ProgressBar.Melding = m_text
            m_ProgressBar.Titel = m_Titel
            ' Centres the indicator. With a 600x400 base and a 270x100 indicator, Top = 200 - 50 =
            ' 150 and Left = 300 - 135 = 165. The divisions are floating point and are converted
            ' back to Integer.
            m_ProgressBar.Top = m_baseControl.Height / 2 - m_ProgressBar.Height / 2
            m_ProgressBar.Left = m_baseControl.Width / 2 - m_ProgressBar.Width / 2
            m_baseControl.Controls.Add(m_ProgressBar)
            If m_ProgressBar Is Nothing = False Then
                ' BringToFront puts the indicator above the base control's other children, and
                ' Select moves keyboard focus to it. The refreshes and DoEvents paint it before
                ' the caller's work continues.
                m_ProgressBar.BringToFront()
                m_ProgressBar.Select()
                m_ProgressBar.Refresh()
                m_baseControl.Refresh()
            End If
            ForceRedraw()

            Application.DoEvents()
        Else
            'Use thread
            If BackgroundWorker1 Is Nothing Then
                ' Reset before starting, so the wait below blocks until this run's DoWork has
                ' shown its form.
                m_WaitForThreadStartEvent.Reset()
                BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
                BackgroundWorker1.WorkerSupportsCancellation = True
                BackgroundWorker1.RunWorkerAsync()
            Else
                ' A worker that is already running, or still stopping after Hide, is not
                ' restarted. The event then keeps its state, so the wait below returns at once if
                ' that run had already set it.
                If BackgroundWorker1.IsBusy = False AndAlso BackgroundWorker1.CancellationPending = False Then
                    m_WaitForThreadStartEvent.Reset()
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
            ' Blocks the caller until DoWork sets the event after showing the form.
            m_WaitForThreadStartEvent.WaitOne()

        End If

    End Sub

    ''' <summary>
    ''' Maps IVoortgang.Hide to the public Hide.
    ''' </summary>
    Private Sub IVoortgang_Hide() Implements IVoortgang.Hide
        Hide()
    End Sub


    ''' <summary>
    ''' Steps the first bar on the indicator's thread and then pumps messages, so the change shows
    ''' while the caller keeps this thread busy; it does nothing before Show.
    ''' </summary>
    Public Sub P1Step() Implements IVoortgang.P1Step
        If m_ProgressBar Is Nothing = False Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         m_ProgressBar.P1Step()
                                     End Sub)
            Else
                m_ProgressBar.P1Step()
            End If
            Application.DoEvents()
        End If

    End Sub
    ''' <summary>
    ''' Works like P1Step, for the second bar.
    ''' </summary>
    Public Sub P2Step() Implements IVoortgang.P2Step
        If m_ProgressBar Is Nothing = False Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         m_ProgressBar.P2Step()
                                     End Sub)
            Else
                m_ProgressBar.P2Step()
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Resets the first bar the same way. Without an indicator the call is ignored, and the cached
    ''' P1Value is not changed in either case.
    ''' </summary>
    Public Sub P1Reset() Implements IVoortgang.P1Reset
        If m_ProgressBar Is Nothing = False Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         m_ProgressBar.P1Reset()
                                     End Sub)
            Else
                m_ProgressBar.P1Reset()
            End If
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Works like P1Reset, for the second bar.
    ''' </summary>
    Public Sub P2Reset() Implements IVoortgang.P2Reset
        If m_ProgressBar Is Nothing = False Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         m_ProgressBar.P2Reset()
                                     End Sub)
            Else
                m_ProgressBar.P2Reset()
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Forces an immediate repaint. On a foreign thread it calls itself again through Invoke, so
    ''' Invalidate and Update always run on the indicator's thread, and Update paints the
    ''' invalidated area synchronously.
    ''' </summary>
    Protected Sub ForceRedraw()
        If m_ProgressBar Is Nothing = False Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub()
                                         ForceRedraw()
                                     End Sub)
            Else
                m_ProgressBar.Invalidate()
                m_ProgressBar.Update()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs after DoWork ends. Clearing the field lets the next Show create a fresh worker and
    ''' makes Hide take its direct path.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        BackgroundWorker1.Dispose()
        BackgroundWorker1 = Nothing

    End Sub

    Private Sub BackgroundWorker1_Disposed(sender As Object, e As EventArgs) Handles BackgroundWorker1.Disposed

    End Sub


    Private disposedValue As Boolean

    ''' <summary>
    ''' Disposing only hides the indicator, and the flag makes repeated Dispose calls do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                Me.Hide()
            End If


            disposedValue = True
        End If
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in 'Dispose(disposing As Boolean)' method
        Dispose(disposing:=True)
        GC.SuppressFinalize(Me)
    End Sub


End Class
