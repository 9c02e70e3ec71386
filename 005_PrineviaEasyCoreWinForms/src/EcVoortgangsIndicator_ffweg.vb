' Shows a two-bar progress indicator either embedded in a host control or, when no host control is
' set, in a borderless top-most window run by a BackgroundWorker that pumps its own messages.
' Progress values, texts and style are always kept in private fields, so they can be set before
' the indicator exists. Each setter also forwards the value to the live indicator, marshalling
' through Invoke when called from another thread. Show creates the indicator and copies all stored
' fields into it. Hide, also called from Dispose, cancels the worker, re-enables the host and
' disposes the indicator.
Imports System.Threading
Imports Microsoft.VisualBasic.CompilerServices

Public Class EcVoortgangsIndicator_ffweg
    Inherits System.ComponentModel.Component
    Implements IVoortgang

    ''' <summary>
    ''' Runs the standalone-window mode; InitializeComponent sets WorkerSupportsCancellation, which
    ''' Hide relies on because CancelAsync throws when cancellation is not supported.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker


    ''' <summary>
    ''' Decides the display mode: when set, the indicator is embedded in this control; when Nothing,
    ''' Show starts the worker window. Show and Hide both branch on it, so it should stay the same
    ''' between those two calls.
    ''' </summary>
    Private m_baseControl As System.Windows.Forms.Control = Nothing           'de control waarop de voortgang wordt getoond
    ''' <summary>
    ''' Captured from the host form's ActiveControl when the host is disabled, and given focus again
    ''' when it is re-enabled.
    ''' </summary>
    Private m_activeBaseControl As System.Windows.Forms.Control = Nothing     'de actieve control in de form waar de voortgang op wordt getoond
    ''' <summary>
    ''' Nothing whenever no indicator is shown; every forwarding member checks it first.
    ''' </summary>
    Private m_ProgressBar As UcVoortgangsIndicator = Nothing         'de voortgangsbalk
    ''' <summary>
    ''' Only when True does SetBaseEnabled toggle the host's child controls.
    ''' </summary>
    Private m_autoDisableBaseControl As Boolean = False         'moet de basecontrol on- en uitgeschakeld worden'
    Private m_allowRefocus As Boolean = False

    'Voortgang-eigenschappen
    Private m_text As String
    Private m_Titel As String
    Private m_P1Omschrijving As String
    Private m_P2Omschrijving As String
    Private m_P1Min As Integer
    Private m_P2Min As Integer
    Private m_P1Max As Integer
    Private m_P2Max As Integer
    Private m_P1Value As Integer
    Private m_P2Value As Integer
    ''' <summary>
    ''' Used when no style is passed; Show(style) overwrites it.
    ''' </summary>
    Private m_Style As EcVoortgangStyle = EcVoortgangStyle.FullscreenAllowCancel


    ''' <summary>
    ''' Instellen maximumwaarde voor de voortgangsbalk
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StepValueMax() As Integer
        Get
            ' Reads and writes go through P1Max rather than the field, so the value also reaches a
            ' visible indicator.
            Return P1Max
        End Get
        Set(ByVal value As Integer)
            P1Max = value
        End Set
    End Property

    ''' <summary>
    ''' Instellen waarde voor de voortgangsbalk
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StepValue() As Integer
        Get
            Return P1Value
        End Get
        Set(ByVal value As Integer)
            P1Value = value
        End Set
    End Property

    ''' <summary>
    ''' De tekst op welke de voortgang wordt getoond
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            ' Only a changed value is forwarded. Melding writes the same field without this check.
            If m_text <> value Then
                m_text = value
                If m_ProgressBar IsNot Nothing Then
                    ' Invoke runs the assignment on the indicator's owning thread and waits; Exit
                    ' Property stops the direct assignment below from running a second time on the
                    ' wrong thread.
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub() m_ProgressBar.Melding = value)
                        Exit Property
                    End If
                    m_ProgressBar.Melding = value
                End If
            End If
        End Set
    End Property

#Region " Voortgangsinterface "

    Public Property Titel() As String Implements IVoortgang.Titel
        Get
            Return m_Titel
        End Get
        Set(ByVal value As String)

            m_Titel = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.Titel = value)
                    Exit Property
                End If
                m_ProgressBar.Titel = value
            End If

        End Set
    End Property
    Public Property Melding() As String Implements IVoortgang.Melding
        Get
            Return m_text
        End Get
        Set(ByVal value As String)

            ' Shares m_text with Text, so either property sets the message shown.
            m_text = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.Melding = value)
                    Exit Property
                End If
                m_ProgressBar.Melding = value
            End If

        End Set
    End Property

    Public Property P1Omschrijving() As String Implements IVoortgang.P1Omschrijving
        Get
            Return m_P1Omschrijving
        End Get
        Set(ByVal value As String)

            ' Skipping equal values avoids a needless synchronous repaint through ForceRedraw.
            If value <> m_P1Omschrijving Then
                m_P1Omschrijving = value

                If m_ProgressBar IsNot Nothing Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Omschrijving = value)
                    Else
                        m_ProgressBar.P1Omschrijving = value
                    End If

                    ' Repaints at once so the new description shows even while the UI thread is
                    ' busy in the caller's loop.
                    ForceRedraw()
                End If
            End If

        End Set
    End Property
    Public Property P2Omschrijving() As String Implements IVoortgang.P2Omschrijving
        Get
            Return m_P2Omschrijving
        End Get
        Set(ByVal value As String)

            If value <> m_P2Omschrijving Then
                m_P2Omschrijving = value

                If m_ProgressBar IsNot Nothing Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Omschrijving = value)
                    Else
                        m_ProgressBar.P2Omschrijving = value
                    End If

                    ForceRedraw()
                End If

            End If

        End Set
    End Property

    Public Property P1Min() As Integer Implements IVoortgang.P1Min
        Get
            Return m_P1Min
        End Get
        Set(ByVal value As Integer)

            m_P1Min = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Min = value)
                    Exit Property
                End If
                m_ProgressBar.P1Min = value
            End If

        End Set
    End Property


    Public Property P2Min() As Integer Implements IVoortgang.P2Min
        Get
            Return m_P2Min
        End Get
        Set(ByVal value As Integer)

            m_P2Min = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Min = value)
                    Exit Property
                End If
                m_ProgressBar.P2Min = value
            End If

        End Set
    End Property

    Public Property P1Max() As Integer Implements IVoortgang.P1Max
        Get
            Return m_P1Max
        End Get
        Set(ByVal value As Integer)

            m_P1Max = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Max = value)
                    Exit Property
                End If
                m_ProgressBar.P1Max = value
            End If

        End Set
    End Property

    Public Property P2Max() As Integer Implements IVoortgang.P2Max
        Get
            Return m_P2Max
        End Get
        Set(ByVal value As Integer)

            m_P2Max = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Max = value)
                    Exit Property
                End If
                m_ProgressBar.P2Max = value
            End If

        End Set
    End Property

    Public Property P1Value() As Integer Implements IVoortgang.P1Value
        Get
            Return m_P1Value
        End Get
        Set(ByVal value As Integer)

            ' Assigning the current value again does nothing: nothing is forwarded and nothing is
            ' redrawn.
            If m_P1Value <> value Then
                m_P1Value = value

                If m_ProgressBar IsNot Nothing Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Value = value)
                    Else
                        m_ProgressBar.P1Value = value
                    End If

                    ForceRedraw()
                End If

            End If
        End Set
    End Property
    Public Property P2Value() As Integer Implements IVoortgang.P2Value
        Get
            Return m_P2Value
        End Get
        Set(ByVal value As Integer)

            If m_P2Value <> value Then
                m_P2Value = value
                If m_ProgressBar IsNot Nothing Then
                    If m_ProgressBar.InvokeRequired Then
                        m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Value = value)
                    Else
                        m_ProgressBar.P2Value = value
                    End If

                    ForceRedraw()
                End If

            End If
        End Set
    End Property

    ''' <summary>
    ''' Not stored locally: the getter reads the indicator's flag and returns False when no
    ''' indicator exists, and setting it without an indicator has no effect.
    ''' </summary>
    Public Property Cancel() As Boolean Implements IVoortgang.Cancel
        Get

            If m_ProgressBar IsNot Nothing Then
                Return m_ProgressBar.Cancel
            End If

            Return False
        End Get
        Set(ByVal value As Boolean)

            ' Unlike the getter, the setter marshals to the indicator's thread.
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.Cancel = value)
                    Exit Property
                End If
                m_ProgressBar.Cancel = value
            End If

        End Set
    End Property

    Public Property Style() As EcVoortgangStyle Implements IVoortgang.Style
        Get
            Return m_Style
        End Get
        Set(ByVal value As EcVoortgangStyle)

            m_Style = value

            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.Style = value)
                    Exit Property
                End If
                m_ProgressBar.Style = value
            End If
        End Set
    End Property

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor so InitializeComponent executes before the component
        ' is registered with the container, which will then dispose it.
        MyClass.New()

        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub

    ''' <summary>
    ''' Maak een instantie van deze klasse
    ''' </summary>
    ''' <param name="basecontrol">de control waarop de voortgang wordt getoond</param>
    ''' <param name="autoDisableBaseControl">moet de basecontrol on- en uitgeschakeld worden</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal basecontrol As System.Windows.Forms.Control, ByVal autoDisableBaseControl As Boolean)
        ' InitializeComponent also runs here, so BackgroundWorker1 is created by this constructor
        ' too.
        InitializeComponent()
        ' Only stores the values; nothing is shown or disabled until Show.
        MyClass.BaseControl = basecontrol
        MyClass.AutoDisableBaseControl = autoDisableBaseControl

    End Sub


    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Runs first so the worker loop is told to stop, the host is re-enabled and the indicator
        ' is disposed before the designer components are released.
        Me.Hide()

        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
    End Sub

#Region " Properties "

    ''' <summary>
    ''' Geeft aan of de voortgang getoond wordt op de control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsVisible() As Boolean
        Get
            ' Reports False whenever no indicator exists, such as before Show or after Hide.
            If m_ProgressBar Is Nothing Then
                Return False
            Else
                Return m_ProgressBar.Visible
            End If
        End Get
    End Property

    ''' <summary>
    ''' De control waarop de voortgang wordt getoond
    ''' </summary>
    ''' <remarks></remarks>
    Public Property BaseControl() As System.Windows.Forms.Control
        Get
            Return m_baseControl
        End Get
        Set(ByVal value As System.Windows.Forms.Control)
            m_baseControl = value
        End Set
    End Property

    ''' <summary>
    ''' Geeft aan of de basecontrol uitgeschakeld moet worden
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AutoDisableBaseControl() As Boolean
        Get
            Return m_autoDisableBaseControl
        End Get
        Set(ByVal value As Boolean)
            m_autoDisableBaseControl = value
        End Set
    End Property

    ''' <summary>
    ''' Zet de indicator bovenaan in zicht
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AllowRefocus() As Boolean
        Get
            Return m_allowRefocus
        End Get
        Set(ByVal value As Boolean)
            ' Stored so Show or the worker can apply it to an indicator created later.
            m_allowRefocus = value
            If m_ProgressBar IsNot Nothing Then
                If m_ProgressBar.InvokeRequired Then
                    m_ProgressBar.Invoke(Sub() m_ProgressBar.AllowRefocus = value)
                    Exit Property
                End If
                m_ProgressBar.AllowRefocus = value
            End If
        End Set
    End Property

#End Region

#Region " methods "

    ''' <summary>
    ''' Verberg de voortgang en maak deze niet actief
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Hide()
        'Onderstaande is een bug volgens "Microsoft":
        '
        'Technical background:
        '    The ToolTip class is used to render tooltip balloons during runtime. As the tooltip inherits from the Component base class it has to be pumped through a message queue. Usually the Form.Hide() statement would call the Application.DoEvents() method by default and a WM_PAINT message would automatically be coming through the message pump thus triggering the actual rendering of the tooltip if the tooltip componnent. This is a bug with winforms.
        '
        If m_ProgressBar IsNot Nothing AndAlso m_ProgressBar.InvokeRequired Then
            ' Re-enters Hide on the indicator's owning thread, so removal, disposal and DoEvents
            ' all run there.
            m_ProgressBar.Invoke(Sub() Me.Hide())
            Exit Sub
        End If

        ' BackgroundWorker1 is checked for Nothing before use.
        If Not BackgroundWorker1 Is Nothing Then
            ' Sets CancellationPending, which ends the message loop in BackgroundWorker1_DoWork;
            ' that loop then disposes its window and indicator itself.
            If BackgroundWorker1.IsBusy AndAlso Not BackgroundWorker1.CancellationPending Then
                BackgroundWorker1.CancelAsync()
            End If
        End If

        If m_baseControl IsNot Nothing Then

            ' Re-enables before removing the indicator so focus returns to the control that was
            ' active when Show ran.
            SetBaseEnabled(True)

            If m_ProgressBar IsNot Nothing Then
                m_baseControl.Controls.Remove(m_ProgressBar)
            End If

        End If

        If m_ProgressBar IsNot Nothing Then
            ' Disposal errors are swallowed and the field is cleared in every case, so a later
            ' Show always starts from Nothing.
            Try
                m_ProgressBar.Hide()
                m_ProgressBar.Dispose()
            Catch ex As Exception
            Finally
                m_ProgressBar = Nothing
            End Try
        End If

        ' Pumps pending messages so the area under the removed indicator repaints before control
        ' returns.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread only when no host control is set. It creates the indicator and its
    ''' window on this thread, copies in all stored values, then pumps messages every 10 ms until
    ''' Hide requests cancellation.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' In embedded mode Show does not start the worker, so this guard covers a host control
        ' that was set after the worker started.
        If m_baseControl IsNot Nothing Then Exit Sub        'control waarin de indicator moet worden geplaatst

        If m_ProgressBar Is Nothing Then
            ' The handle is created on this thread before the indicator is published, so other
            ' threads see InvokeRequired and marshal their calls here.
            Dim pb As New UcVoortgangsIndicator()
            Dim pbHandle As IntPtr = pb.Handle
            m_ProgressBar = pb
        End If
        ' Copies every field, since setters used before this point only updated the fields.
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

        ' The window sizes itself to the indicator, is centred on the screen and stays above other
        ' windows without a border.
        Dim _frm As New FrmBaseDevX
        _frm.AutoSize = True
        _frm.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        _frm.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        _frm.Text = m_text
        _frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        _frm.TopMost = True

        _frm.Controls.Add(m_ProgressBar)
        _frm.Show()

        ' Keeps this thread's window responsive; without this loop the thread would end and the
        ' window would stop painting. The check follows each pass, so at least one pass runs.
        Do
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop Until BackgroundWorker1.CancellationPending

        ' The window and indicator were created on this thread, so they are released here before
        ' the worker completes.
        _frm.Hide()
        _frm.Dispose()
        _frm = Nothing
        If m_ProgressBar IsNot Nothing Then
            m_ProgressBar.Dispose()
            m_ProgressBar = Nothing
        End If

    End Sub


    ''' <summary>
    ''' De toegestane acties op het menu en toolbar instellen
    ''' </summary>
    ''' <param name="enabled"></param>
    ''' <remarks></remarks>
    Private Sub SetBaseEnabled(ByVal enabled As Boolean)

        ' Does nothing unless automatic disabling is on and a host control is set.
        If Not m_autoDisableBaseControl OrElse m_baseControl Is Nothing Then Exit Sub

        Dim isClosing As Boolean = False

        ' A closing host keeps its children's enabled state; only focus handling still runs.
        If TypeOf m_baseControl Is UcBaseFunctionkeysDevX Then
            isClosing = DirectCast(m_baseControl, UcBaseFunctionkeysDevX).IsClosing
        End If

        ' The active control is captured only when disabling, before any children lose their
        ' enabled state.
        If Not enabled Then
            'De actieve control opslaan
            Dim frm As System.Windows.Forms.Form = m_baseControl.FindForm
            If frm IsNot Nothing Then
                m_activeBaseControl = frm.ActiveControl
            End If
        End If
        If Not isClosing Then
            ' Only direct children are toggled. On Show this runs before the indicator is added,
            ' so the indicator itself stays enabled.
            For Each ctrl As System.Windows.Forms.Control In m_baseControl.Controls
                Try
                    If Not ctrl Is Nothing AndAlso Not ctrl.IsDisposed Then
                        ' Each child is updated on its own thread; the disposal check is repeated
                        ' inside the delegate because the child may be disposed before the call
                        ' runs.
                        If ctrl.InvokeRequired Then
                            ctrl.Invoke(Sub()

                                            If Not ctrl Is Nothing AndAlso Not ctrl.IsDisposed Then
                                                ctrl.Enabled = enabled
                                            End If

                                        End Sub)
                        Else
                            ctrl.Enabled = enabled
                        End If

                    End If

                Catch ex As ObjectDisposedException

                End Try
            Next
        End If

        ' After re-enabling, focus returns to the control captured when disabling, if it still
        ' exists and can take focus.
        If enabled AndAlso m_activeBaseControl IsNot Nothing AndAlso Not m_activeBaseControl.IsDisposed Then
            Try
                If m_activeBaseControl.InvokeRequired Then
                    m_activeBaseControl.Invoke(Sub()
                                                   'Oude actieve control opnieuw activeren
                                                   If m_activeBaseControl IsNot Nothing AndAlso Not m_activeBaseControl.IsDisposed AndAlso m_activeBaseControl.CanFocus Then
                                                       m_activeBaseControl.Focus()
                                                   End If
                                               End Sub)
                Else
                    If m_activeBaseControl.CanFocus Then
                        m_activeBaseControl.Focus()
                    End If
                End If

            Catch ex As ObjectDisposedException

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Left empty; progress reaches the indicator through the property setters, not ReportProgress.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    ''' <summary>
    ''' Toon de voortgang met stijl "FullscreenAllowCancel"
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Show()
        ' The extra DoEvents lets the new indicator paint before the caller continues.
        Me.Show(EcVoortgangStyle.FullscreenAllowCancel)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Toon de voortgang
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Show(ByVal style As EcVoortgangStyle)

        ' Saved first so the worker path, which reads m_Style, also gets the requested style.
        m_Style = style

        If m_baseControl IsNot Nothing Then

            ' Runs before the indicator is created, so the saved active control is the host's, not
            ' the indicator's.
            SetBaseEnabled(False)

            ' A second Show replaces any current indicator instead of stacking another one.
            If m_ProgressBar IsNot Nothing Then
                m_ProgressBar.Hide()
                m_ProgressBar.Dispose()
                m_ProgressBar = Nothing
            End If

            m_ProgressBar = New UcVoortgangsIndicator

            ' Narrows an indicator that is wider than the host to 90% of the host width; for a
            ' 400-pixel host and a 500-pixel indicator, MinimumSize and Width become 360.
            If m_baseControl.Width < m_ProgressBar.Width Then
                m_ProgressBar.MinimumSize = New System.Drawing.Size(CInt(0.9 * m_baseControl.Width), m_ProgressBar.MinimumSize.Height)
                m_ProgressBar.Width = m_ProgressBar.MinimumSize.Width
            End If
            ' Stored values are copied after creation, so values set before Show are not lost.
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

            ' Centres within the host: for a host 300 high and an indicator 100 high, Top is 150 -
            ' 50 = 100. CInt rounds half values to the nearest even integer.
            m_ProgressBar.Top = CInt(m_baseControl.Height / 2 - m_ProgressBar.Height / 2)
            m_ProgressBar.Left = CInt(m_baseControl.Width / 2 - m_ProgressBar.Width / 2)

            m_baseControl.Controls.Add(m_ProgressBar)
            ' DoEvents can run message handlers that call Hide, which clears m_ProgressBar; the
            ' check below covers that case.
            System.Windows.Forms.Application.DoEvents()

            If m_ProgressBar IsNot Nothing Then
                m_ProgressBar.BringToFront()
                m_ProgressBar.Refresh()
                m_baseControl.Refresh()
            End If

        Else
            'Indien de progressbar in een nieuwe form moet komen
            If Not BackgroundWorker1.IsBusy AndAlso Not BackgroundWorker1.CancellationPending Then
                ' A worker that is still running or still stopping is left alone, so a Show right
                ' after Hide in this mode may show nothing.
                BackgroundWorker1.RunWorkerAsync()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The interface Hide uses the same teardown as the public Hide.
    ''' </summary>
    Private Sub IVoortgang_Hide() Implements IVoortgang.Hide
        Me.Hide()
    End Sub

#End Region

    ''' <summary>
    ''' Without a live indicator the step is dropped; steps are not stored in the P1 fields.
    ''' </summary>
    Public Sub P1Step()

        If m_ProgressBar IsNot Nothing Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Step())
            Else
                m_ProgressBar.P1Step()
            End If
            ' Pumps messages so the step is painted even when the caller keeps the UI thread busy.
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    Public Sub P2Step()
        If m_ProgressBar IsNot Nothing Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Step())
            Else
                m_ProgressBar.P2Step()
            End If
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Public Sub P1Reset()
        If m_ProgressBar IsNot Nothing Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub() m_ProgressBar.P1Reset())
            Else
                m_ProgressBar.P1Reset()
            End If
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Public Sub P2Reset()
        If m_ProgressBar IsNot Nothing Then
            If m_ProgressBar.InvokeRequired Then
                m_ProgressBar.Invoke(Sub() m_ProgressBar.P2Reset())
            Else
                m_ProgressBar.P2Reset()
            End If
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Invalidate followed by Update paints synchronously. It needs m_ProgressBar to be set, and
    ''' every caller checks that first.
    ''' </summary>
    Protected Sub ForceRedraw()

        m_ProgressBar.Invalidate()
        m_ProgressBar.Update()

    End Sub

End Class
