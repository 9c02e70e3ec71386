' Jobs of part 005 PrineviaEasyCoreWinForms: its screens opened from the host and driven by a ScreenUser.
Imports System.Reflection
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen

Partial Public Class HostJobs

    Public Shared Sub J005_0(args As String())
        Using tekst As New FrmTekstInvoerScherm With {.Titel = "Kenteken", .Veldomschrijving = "Kenteken", .Omschrijving = "Geef het kenteken op."}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtWaarde", Arg(args, 0, "12-ABC-3")),
                                 Sub(f)
                                     Dim fk = ScreenUser.Find(Of FunctionButton)(f, "BtnF12")
                                     Console.WriteLine("focus {0} fk {1} F12 enabled {2} text {3} active {4}", f.ContainsFocus, fk IsNot Nothing, fk.Enabled, fk.Text, Form.ActiveForm Is f)
                                     AddHandler f.KeyDown, Sub(o, e) Console.WriteLine("form keydown {0} handled {1}", e.KeyCode, e.Handled)
                                     AddHandler DirectCast(f, FrmBaseFunctionkeysDevX)._FunctietoetsIngedrukt, Sub(k, c) Console.WriteLine("fk event {0}", k)
                                     Dim tw = ScreenUser.Find(Of Control)(f, "txtWaarde")
                                     AddHandler tw.Validated, Sub(o, e) Console.WriteLine("tw validated")
                                     Console.WriteLine("tw {0} canselect {1} causesval {2} base {3}", tw.GetType().BaseType, tw.CanSelect, tw.CausesValidation, TypeOf tw Is DevExpress.XtraEditors.BaseEdit)
                                     Console.WriteLine("keypreview {0} validate {1}", f.KeyPreview, f.ValidateChildren())
                                     ScreenUser.Key(f, Keys.F12)
                                     Console.WriteLine("after: {0}", f.DialogResult)
                                 End Sub, Sub(f) f.Close())
                Console.WriteLine("FrmTekstInvoerScherm -> {0} '{1}'", tekst.ShowDialog(), tekst.Veldtekst)
            End Using
        End Using
    End Sub

    ''' <summary>J005-3 [button]: EcMsgBox with Yes/No/Cancel; the user clicks a button, the host prints the MsgBoxResult.</summary>
    Public Shared Sub J005_3(args As String())
        Using New ScreenUser(Sub(f) ScreenUser.Click(f, Arg(args, 0, "No")))
            Console.WriteLine("EcMsgBox -> {0}", EcMsgBox.Show("Wijzigingen opslaan?_Kies Ja of Nee.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question))
        End Using
    End Sub

    ''' <summary>J005-6 [text] [date] [user] [password]: the text, date and user/password dialogs; the user types and presses F12 or Enter.</summary>
    Public Shared Sub J005_6(args As String())
        Using tekst As New FrmTekstInvoerScherm With {.Titel = "Kenteken", .Veldomschrijving = "Kenteken", .Omschrijving = "Geef het kenteken op."}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtWaarde", Arg(args, 0, "12-ABC-3")), Sub(f) ScreenUser.Key(f, Keys.F12))
                Console.WriteLine("FrmTekstInvoerScherm -> {0} '{1}'", tekst.ShowDialog(), tekst.Veldtekst)
            End Using
        End Using
        Using datum As New FrmDatumInvoerScherm With {.Titel = "Datum", .Veldomschrijving = "Afleverdatum", .MinDatum = #1/1/2026#, .MaxDatum = #12/31/2027#}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "deWaarde", Arg(args, 1, "15-03-2027")), Sub(f) ScreenUser.Key(f, Keys.Enter))
                Console.WriteLine("FrmDatumInvoerScherm -> {0} {1:yyyy-MM-dd}", datum.ShowDialog(), datum.Veldwaarde)
            End Using
        End Using
        Using login As New FrmUsernamePasswordScherm With {.Titel = "Aanmelden"}
            Using New ScreenUser(Sub(f) ScreenUser.Type(f, "txtGebruikersnaam", Arg(args, 2, "monteur")), Sub(f) ScreenUser.Type(f, "txtWachtwoord", Arg(args, 3, "geheim")), Sub(f) ScreenUser.Key(f, Keys.F12))
                Console.WriteLine("FrmUsernamePasswordScherm -> {0} {1}/{2}", login.ShowDialog(), login.Gebruikersnaam, New String("*"c, login.Wachtwoord.Length))
            End Using
        End Using
    End Sub

End Class

''' <summary>Acts on the screens a job opens, as a user would: one step a timer tick, on the topmost open form.</summary>
Friend Class ScreenUser
    Implements IDisposable

    Private Shared ReadOnly s_wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private ReadOnly m_timer As New Timer With {.Interval = 400}
    Private ReadOnly m_steps As Queue(Of Action(Of Form))

    Public Sub New(ParamArray steps As Action(Of Form)())
        m_steps = New Queue(Of Action(Of Form))(steps)
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        If m_steps.Count = 0 OrElse Application.OpenForms.Count = 0 Then Return
        Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
        Try
            m_steps.Dequeue()(form)
        Catch ex As Exception
            Console.WriteLine("  step on [{0}] failed: {1}", form.Text, ex)
        End Try
    End Sub

    ''' <summary>The control named name (or of type T) below root.</summary>
    Public Shared Function Find(Of T As Control)(root As Control, Optional name As String = Nothing) As T
        For Each c As Control In root.Controls
            If TypeOf c Is T AndAlso (name Is Nothing OrElse c.Name = name) Then Return CType(c, T)
            Dim found = Find(Of T)(c, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Focuses the named editor and sets its text, as typing would.</summary>
    Public Shared Sub Type(form As Form, name As String, text As String)
        Dim editor = Find(Of Control)(form, name)
        editor.Focus()
        editor.Text = text
        Console.WriteLine("  [{0}] {1} := '{2}'", form.Text, name, text)
    End Sub

    ''' <summary>Presses a key on the focused control: key-down through the message pre-processing and the control's own window procedure, then key-up.</summary>
    Public Shared Sub Key(form As Form, key As Keys)
        Dim c As Control = form
        While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        End While
        Console.WriteLine("  [{0}] key {1} on {2}", form.Text, key, c.Name)
        Dim down = Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If Not c.PreProcessMessage(down) Then s_wndProc.Invoke(c, New Object() {down})
        If Not c.IsDisposed Then s_wndProc.Invoke(c, New Object() {Message.Create(c.Handle, &H101, New IntPtr(key), IntPtr.Zero)})
    End Sub

    ''' <summary>Clicks the button whose text is text.</summary>
    Public Shared Sub Click(form As Form, text As String)
        Dim message = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(form)
        Console.WriteLine("  [{0}] {1} -> click {2}", form.Text, CStr(message)?.Replace(vbCrLf, " / "), text)
        Dim button = FindButton(form, text)
        If button Is Nothing Then Throw New InvalidOperationException("no button " & text)
        button.PerformClick()
    End Sub

    Private Shared Function FindButton(root As Control, text As String) As IButtonControl
        For Each c As Control In root.Controls
            If TypeOf c Is IButtonControl AndAlso c.Text.Replace("&", "") = text Then Return CType(c, IButtonControl)
            Dim found = FindButton(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Saves what the form shows on screen as a PNG.</summary>
    Public Shared Sub Shot(form As Form, file As String)
        Using bmp As New Bitmap(form.Width, form.Height)
            Using g = Graphics.FromImage(bmp)
                g.CopyFromScreen(form.Location, Point.Empty, form.Size)
            End Using
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Console.WriteLine("  [{0}] screenshot {1}", form.Text, file)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub

End Class
