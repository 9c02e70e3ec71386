''' <summary>
''' Bar of function-key buttons on the bottom of a form. Only the buttons in CustomButtons are shown,
''' and only they raise FKeyPressed, by click or by the key on the parent form; Enter raises
''' SpecialKeyPressed.
''' </summary>
Public Class A_FkeysControl
    Inherits UserControl

    <Flags>
    Public Enum at_FKeysEnum As Integer
        ''' <summary>
        ''' Each key has its own bit, from F1 = 1 up to F12 = 2048 (1 &lt;&lt; 11), so several keys
        ''' combine with Or; the named members below are aliases with the same values.
        ''' </summary>
        F1 = 1
        F2 = 2
        F3 = 4
        F4 = 8
        F5 = 16
        F6 = 32
        F7 = 64
        F8 = 128
        F9 = 256
        F10 = 512
        F11 = 1024
        F12 = 2048
        F5Close = F5
        F9Save = F9
        F4_Sluiten = F4
        F5_Vernieuw = F5
        F6_Zoeken = F6
        F8_Toevoegen = F8
        F12_Functie = F12
        Fkey_F1 = F1
        Fkey_F2 = F2
        Fkey_F3 = F3
        Fkey_F4 = F4
        Fkey_F5 = F5
        Fkey_F6 = F6
        Fkey_F7 = F7
        Fkey_F8 = F8
        Fkey_F9 = F9
        Fkey_F10 = F10
        Fkey_F11 = F11
        Fkey_F12 = F12
    End Enum

    Public Event FKeyPressed(ByVal Button As at_FKeysEnum, ByVal e As KeyEventArgs)
    Public Event SpecialKeyPressed(ByVal Key As Keys)

    Private ReadOnly m_Panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
    Private m_Custom As at_FKeysEnum
    Private m_Form As Form

    Public Sub New()
        Controls.Add(m_Panel)
        For n As Integer = 1 To 12
            Dim b As New Button With {.Name = "btnF" & n, .Text = "F" & n, .Tag = n, .AutoSize = True, .TabStop = False}
            ' The Tag holds 1 to 12, and because Keys.F1 to Keys.F12 are consecutive, Keys.F1 + 3
            ' - 1 gives Keys.F3.
            AddHandler b.Click, Sub(s, e) Press(CInt(CType(s, Button).Tag), New KeyEventArgs(Keys.F1 + CInt(CType(s, Button).Tag) - 1))
            m_Panel.Controls.Add(b)
        Next
        ' By default only F4 and F6 are shown and active.
        CustomButtons = at_FKeysEnum.F4 Or at_FKeysEnum.F6
    End Sub

    ''' <summary>The shown and active buttons.</summary>
    Public Property CustomButtons As at_FKeysEnum
        Get
            Return m_Custom
        End Get
        Set(value As at_FKeysEnum)
            m_Custom = value
            For n As Integer = 1 To 12
                ' Controls(n - 1) relies on the panel holding exactly the twelve buttons in the
                ' order they were added.
                m_Panel.Controls(n - 1).Visible = (value And Flag(n)) <> 0
            Next
        End Set
    End Property

    Public Sub CaptionButton(ByVal Button As at_FKeysEnum, ByVal Caption As String)
        For n As Integer = 1 To 12
            If (Button And Flag(n)) <> 0 Then m_Panel.Controls(n - 1).Text = Caption
        Next
    End Sub

    Private Shared Function Flag(n As Integer) As at_FKeysEnum
        ' For example, Flag(5) = 1 << 4 = 16 = F5.
        Return CType(1 << (n - 1), at_FKeysEnum)
    End Function

    Private Sub Press(n As Integer, e As KeyEventArgs)
        ' For an inactive key, e.Handled stays unset, so the key still reaches the form.
        If (m_Custom And Flag(n)) = 0 Then Return
        e.Handled = True
        RaiseEvent FKeyPressed(Flag(n), e)
    End Sub

    Protected Overrides Sub OnParentChanged(e As EventArgs)
        MyBase.OnParentChanged(e)
        Dim f As Form = FindForm()
        ' The handler moves to the new form only when the form changes, and the old one is
        ' unhooked first, so a key never raises the event twice.
        If f Is m_Form Then Return
        If m_Form IsNot Nothing Then RemoveHandler m_Form.KeyDown, AddressOf Form_KeyDown
        m_Form = f
        If f Is Nothing Then Return
        ' KeyPreview lets the form see function keys before its focused child control does.
        f.KeyPreview = True
        AddHandler f.KeyDown, AddressOf Form_KeyDown
    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs)
        ' F-keys count only without Shift, Ctrl or Alt; Enter is passed on with any modifiers,
        ' whatever CustomButtons holds, and without setting Handled.
        If e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F12 AndAlso e.Modifiers = Keys.None Then
            Press(e.KeyCode - Keys.F1 + 1, e)
        ElseIf e.KeyCode = Keys.Enter Then
            RaiseEvent SpecialKeyPressed(e.KeyCode)
        End If
    End Sub

End Class
