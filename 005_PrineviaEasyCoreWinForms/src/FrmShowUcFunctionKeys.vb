' Hosts a function-key user control in a form of its own, sizing the window to fit the control and
' taking the caption and icon from it. The constructors take the control's settings, measure it,
' and then dock it. Shared helpers show the form modally or modelessly and apply a window size
' mode. Once the form is shown, the control's events set the dialog result or close the form, and
' the control's AllowClose can cancel a close. A shared list maps a non-empty Id to an open form
' and drops it when a close goes through.
Imports DevExpress.XtraEditors

Public Class FrmShowUcFunctionKeys
    Inherits FrmBaseDevX

    ' public for deserialzation purposes
    Public Id As Guid = Guid.Empty

    Private WithEvents m_control As UcBaseFunctionkeysDevX
    Private m_DisposeControlOnFormClosed As Boolean = False

    ''' <summary>
    ''' Filled only by StoreActiveForm and emptied per form in FormClosing, so a listed form stays
    ''' reachable until its close is not cancelled.
    ''' </summary>
    Shared g_ActiveIDedForms As New List(Of FrmShowUcFunctionKeys)

    Private Declare Function DestroyIcon Lib "user32.dll" (hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Copies a caption image into an icon of its own, then frees the handle that GetHicon made.
    ''' </summary>
    Friend Shared Function IconFromImage(image As Bitmap) As System.Drawing.Icon
        Dim hIcon As IntPtr = image.GetHicon
        Using tmpIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(hIcon)
            IconFromImage = CType(tmpIcon.Clone(), System.Drawing.Icon)
        End Using
        ' The clone was taken while the handle was still valid, so the returned icon does not rely
        ' on hIcon once it is destroyed here.
        DestroyIcon(hIcon)
    End Function

    Public Shared Function GetActiveForm(id As Guid) As FrmShowUcFunctionKeys

        Dim form As FrmShowUcFunctionKeys = Nothing
        If id <> Guid.Empty
            ' If several listed forms share one Id, the one added first is returned; an empty id
            ' returns Nothing without searching.
            form = g_ActiveIDedForms.FirstOrDefault(Function (x) x.Id = id)
        End If

        Return form
    End Function

    Public Shared Sub StoreActiveForm(form As FrmShowUcFunctionKeys, id As Guid)

        If id <> Guid.Empty 'id was actually specified
            If Not form Is Nothing
                ' Membership is checked by form instance, so a form already listed keeps its first
                ' Id and a second call does not overwrite it.
                If Not g_ActiveIDedForms.Contains(form)
                    form.Id = id
                    g_ActiveIDedForms.Add(form)
                End If
            End If
        End If

    End Sub

    Public Sub DisposeControlOnFormClosed(value As Boolean)
        m_DisposeControlOnFormClosed = value
    End Sub

    Public Sub New(control As UcBaseFunctionkeysDevX, formBorderStyle As FormBorderStyle, topMost As Boolean, startPosition As System.Windows.Forms.FormStartPosition, Optional id As Guid = Nothing)
        ' Delegates with showInTaskbar set to False.
        Me.New(control, formBorderStyle, topMost, startPosition, False)
    End Sub

    Public Sub New(control As UcBaseFunctionkeysDevX, formBorderStyle As FormBorderStyle, topMost As Boolean, startPosition As System.Windows.Forms.FormStartPosition, showinTaskbar As Boolean, Optional id As Guid = Nothing)

        ' Dit aanroep is vereist voor de Windows Form-ontwerper.
        InitializeComponent()

        ' Voeg uw initialisatiecode toe na de aanroep van InitializeComponent().

        'Set caption
        If Not control.Caption Is Nothing Then
            ' A null or empty caption leaves the form's designer text in place.
            If control.Caption <> "" Then
                Me.Text = control.Caption
            End If
        End If

        'Set icon
        If Not control.CaptionImage Is Nothing Then
            Me.Icon = IconFromImage(control.CaptionImage)
        End If

        control.GebruikExternFKeyControl = False
        control.Margin = New Padding(0)
        control.Padding = New Padding(4)

        Me.m_control = control
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.AutoSize = True

        ' Pinning the minimum size before adding makes the GrowOnly autosize grow the form to the
        ' control's full size; resetting it afterwards lets the control shrink again later.
        Me.m_control.MinimumSize = Me.m_control.Size
        Me.Controls.Add(Me.m_control)
        Me.m_control.MinimumSize = New Size(0, 0)

        'add space for a border
        Me.Width += 8
        Me.Height += 8
        ' The grown size becomes the floor, e.g. a form autosized to 420 by 310 becomes 428 by 318
        ' and cannot be made smaller.
        Me.MinimumSize = Me.Size

        ' Docking comes after the measuring; docked earlier, the control would be sized to the
        ' form instead of the form to the control.
        control.Dock = DockStyle.Fill

        control.TabStop = False

        Me.FormBorderStyle = formBorderStyle
        ' A maximize button is offered only for a sizable border.
        Me.MaximizeBox = (formBorderStyle = FormBorderStyle.Sizable)
        Me.StartPosition = startPosition
        Me.TopMost = topMost
        Me.ShowInTaskbar = showinTaskbar

    End Sub

    Public Sub New(control As UcBaseFunctionkeysDevX, Optional id As Guid = Nothing)
        ' Defaults to a fixed dialog that is not topmost, is centred on its parent and is hidden
        ' from the taskbar.
        MyClass.New(control, FormBorderStyle.FixedDialog, False, FormStartPosition.CenterParent, False)
    End Sub

    Private Overloads Sub CloseWithResult(ByRef control As UcBaseFunctionkeysDevX, dialogResult As DialogResult) Handles m_control._CloseWithResult
        ' On a form shown with ShowDialog, a result other than None closes the form, so the
        ' control ends the dialog by raising this event.
        Me.DialogResult = dialogResult
    End Sub

    Private Overloads Sub m_control__CloseUserControl(ByRef control As UcBaseFunctionkeysDevX) Handles m_control._CloseUserControl
        Me.Close()
    End Sub

    Private Sub FrmShowUcFunctionKeys_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.m_control Is Nothing Then
            If Not Me.m_control.IsClosing Then
                ' While the control reports IsClosing, its AllowClose is not consulted and the
                ' close goes ahead.
                e.Cancel = Not Me.m_control.AllowClose
            End If
        End If

        ' Only a close that goes through removes the form from the shared list, so a vetoed form
        ' stays findable by Id.
        If Me.Id <> Guid.Empty AndAlso Not e.Cancel Then g_ActiveIDedForms.Remove(Me)

    End Sub

    Private Sub FrmShowUcFunctionKeys_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Not Me.m_control Is Nothing Then
            ' Moves focus to the control's first tab stop once the form is visible.
            Me.SelectNextControl(m_control, True, True, True, True)
            Me.m_control.Shown(False)
        End If
    End Sub

    Public Overloads Function ShowDialog() As DialogResult
        Me.ShowInTaskbar = False
        Return Me.ShowDialog(Nothing)

    End Function

    Public Overloads Function ShowDialog(owner As System.Windows.Forms.IWin32Window) As DialogResult
        Me.ShowInTaskbar = False
        ' A missing owner falls back to the global parent form, so a dialog is not shown without
        ' an owner.
        If owner Is Nothing Then owner = GlobalFunctions.GetGlobalParentForm
        Return MyBase.ShowDialog(owner)

    End Function

    Public Overloads Sub Show()
        ' A modeless form always shows in the taskbar, whatever the constructor was given.
        Me.ShowInTaskbar = True
        MyBase.Show()
        Return

    End Sub

    Public Shared Function ShowModuleDialog(control As UcBaseFunctionkeysDevX, Optional formBorderStyle As FormBorderStyle = FormBorderStyle.FixedDialog, Optional topMost As Boolean = False, Optional startPosition As FormStartPosition = FormStartPosition.CenterParent, _
                                            Optional maximized As Boolean = False, Optional parent As Control = Nothing, Optional showInTaskbar As Boolean = False) As DialogResult

        ' Maps the Boolean to Maximized or Normal, so the Large mode cannot be reached through
        ' this overload.
        Return ShowModuleDialog(control, formBorderStyle, topMost, startPosition, IIf(maximized, Enums.WindowSizeMode.Maximized, Enums.WindowSizeMode.Normal), parent, showInTaskbar)

    End Function

    Public Shared Function ShowModuleDialog(control As UcBaseFunctionkeysDevX, formBorderStyle As FormBorderStyle, topMost As Boolean, startPosition As FormStartPosition, _
                                            windowSizeMode As Enums.WindowSizeMode, parent As Control, showInTaskbar As Boolean) As DialogResult

        Dim form As New FrmShowUcFunctionKeys(control, formBorderStyle, topMost, startPosition, showInTaskbar)

        If form.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then form.MaximizeBox = True

        If windowSizeMode = Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.Maximized Then
            form.WindowState = FormWindowState.Maximized
        ElseIf windowSizeMode = Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.Large Then
            ' Large uses 90% of the working area, e.g. 1920 by 1040 gives a 1728 by 936 form.
            form.Width = My.Computer.Screen.WorkingArea.Width * 0.9
            form.Height = My.Computer.Screen.WorkingArea.Height * 0.9
        End If

        form.ShowDialog(parent)
        form = Nothing
        ' The result returned is the one kept by the control, not the value returned by
        ' ShowDialog.
        Return control.DialogResult

    End Function

    Public Shared Sub ShowModule(control As UcBaseFunctionkeysDevX, formBorderStyle As FormBorderStyle, topMost As Boolean, startPosition As FormStartPosition, _
                                 windowSizeMode As Enums.WindowSizeMode, showInTaskbar As Boolean)

        Dim form As New FrmShowUcFunctionKeys(control, formBorderStyle, topMost, startPosition, showInTaskbar)

        If form.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Then form.MaximizeBox = True

        If windowSizeMode = Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.Maximized Then
            form.WindowState = FormWindowState.Maximized
        ElseIf windowSizeMode = Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.Large Then
            form.Width = My.Computer.Screen.WorkingArea.Width * 0.9
            form.Height = My.Computer.Screen.WorkingArea.Height * 0.9
        End If

        ' Returns at once without an owner; the form lives until the user or the control closes
        ' it.
        form.Show()
        Return

    End Sub

    Private Sub FrmShowUcFunctionKeys_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Forces a repaint each time the form is shown or hidden.
        Me.Invalidate()
    End Sub

    Private Sub FrmShowUcFunctionKeys_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.m_control Is Nothing Then
            ' The control is disposed only if the caller opted in; otherwise the caller keeps
            ' ownership and may show it again.
            If m_DisposeControlOnFormClosed Then
                Me.m_control.Dispose()
            End If
        End If
    End Sub

End Class
