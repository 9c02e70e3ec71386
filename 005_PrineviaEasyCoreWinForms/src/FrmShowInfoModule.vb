' Wraps a UcBaseDevX control in its own form and sizes the form to it. It can place the form at a
' point aligned to that point and pulled back inside the screen. Every shorter constructor chains
' to the full one. ShowDialog either opens a modal dialog owned by the global parent form or, when
' closeOnLostFocus is set, shows the form non-modally and pumps messages until FormClosed sets
' m_WantsToClose, so the caller still blocks. The hosted control can veto any close through
' AllowClose.
Imports System.Threading
Imports System.Windows.Forms

Public Class FrmShowInfoModule

    Private WithEvents m_control As UcBaseDevX
    Private m_CloseOnLostFocus As Boolean = False
    ''' <summary>
    ''' Set by FormClosed to end the wait loop in ShowDialog.
    ''' </summary>
    Private m_WantsToClose As Boolean = False

    Public Sub New(ByVal control As UcBaseDevX, ByVal formBorderStyle As FormBorderStyle, ByVal topMost As Boolean, ByVal startPosition As FormStartPosition, ByVal position As Point, ByVal alignment As HorizontalAlignment, ByVal closeOnLostFocus As Boolean)
        InitializeComponent()

        m_CloseOnLostFocus = closeOnLostFocus

        control.Margin = New Padding(0)
        m_control = control

        ' Without a border, the form takes the control's size exactly. With a border, the form
        ' keeps its own size, which then becomes its minimum.
        If formBorderStyle = Windows.Forms.FormBorderStyle.None Then
            Me.Size = control.Size
            Me.MinimumSize = control.Size
            Me.Controls.Add(m_control)
        Else
            Me.Controls.Add(m_control)
            Me.MinimumSize = Me.Size
        End If

        control.Dock = DockStyle.Fill

        Me.FormBorderStyle = formBorderStyle
        Me.StartPosition = startPosition

        If Me.StartPosition = FormStartPosition.Manual Then
            ' These are the bounds of the screen that contains the requested point.
            Dim screenBounds As Rectangle = Screen.GetBounds(position)

            ' With Left, the form's right edge sits at the point, so width 200 and X 500 give X
            ' 300. With Center, the point is the form's middle. With Right, the point stays the
            ' left edge.
            Select Case alignment
                Case HorizontalAlignment.Left : position.X -= Me.Width
                Case HorizontalAlignment.Center : position.X -= CInt(Me.Width / 2)
            End Select

            ' Only the right and bottom edges are pulled back on screen. For example, Right 1920,
            ' X 1800 and width 200 give X 1720.
            If screenBounds.Right < position.X + Me.Width Then position.X = screenBounds.Right - Me.Width
            If screenBounds.Bottom < position.Y + Me.Height Then position.Y = screenBounds.Bottom - Me.Height

            Me.Location = position
        End If

        Me.TopMost = topMost
    End Sub

    Public Sub New(ByVal control As UcBaseDevX, ByVal formBorderStyle As FormBorderStyle, ByVal topMost As Boolean, ByVal startPosition As FormStartPosition, ByVal closeOnLostFocus As Boolean)
        ' With a Manual start position, this overload places the form at (0,0).
        Me.New(control, formBorderStyle, topMost, startPosition, New Point(0, 0), HorizontalAlignment.Right, closeOnLostFocus)
    End Sub

    Public Sub New(ByVal control As UcBaseDevX, ByVal formBorderStyle As FormBorderStyle, ByVal topMost As Boolean, ByVal position As Point, ByVal alignment As HorizontalAlignment, ByVal closeOnLostFocus As Boolean)
        Me.New(control, formBorderStyle, topMost, FormStartPosition.Manual, position, alignment, closeOnLostFocus)
    End Sub


    Public Sub New(ByVal control As UcBaseDevX)
        ' The defaults are a fixed dialog centred on its parent, not topmost, and not closing on
        ' focus loss.
        Me.New(control, FormBorderStyle.FixedDialog, False, FormStartPosition.CenterParent, False)
    End Sub

    Private Sub FrmShowInfoModule_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' This close still passes through FormClosing, so the control can keep the form open.
        If Me.m_CloseOnLostFocus Then Me.Close()
    End Sub

    Private Sub FrmShowInfoModule_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.m_WantsToClose = True
    End Sub

    Private Sub FrmShowInfoModule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not m_control.AllowClose
    End Sub

    Private Sub FrmShowInfoModule_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The hosted control is told once the form is actually visible.
        If m_control IsNot Nothing Then m_control.Shown()
    End Sub

    Public Shadows Function ShowDialog() As DialogResult
        ' The flag is reset before the wait loop, so the loop is not skipped.
        Me.m_WantsToClose = False
        Me.ShowInTaskbar = False

        If Me.m_CloseOnLostFocus Then
            MyBase.Show()

            ' Pumping messages every 10 ms keeps the form responsive while the caller waits, and
            ' lets it close on Deactivate.
            Do
                Thread.Sleep(10)
                Application.DoEvents()
            Loop While Not Me.m_WantsToClose

            ' No user choice is recorded in this mode, so the result is always Ignore.
            Return DialogResult.Ignore
        Else
            Return MyBase.ShowDialog(GlobalFunctions.GetGlobalParentForm())
        End If
    End Function

    Public Overloads Sub Show()
        ' Unlike ShowDialog, a plain Show lists the form in the taskbar.
        Me.ShowInTaskbar = True
        MyBase.Show()
    End Sub

End Class
