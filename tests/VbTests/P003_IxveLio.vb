' Tests of part 003 PrineviaIxveLio: the GHS catalogue screen and the order list against the stubs/Services GHS stand-in, used by a Screen003 user.
Imports System.Reflection
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.IxveLio
Imports Xunit

Public Class P003_IxveLio
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        ' Every call in these tests goes to the /ghs/api path under the services fixture.
        m_url = services.Url & "/ghs/api"
    End Sub

    ''' <summary>
    ''' The default password logs in; the tests pass "fout" to get the login error.
    ''' </summary>
    Private Function Order(Optional password As String = "welkom01") As Bestellen
        Return New Bestellen With {.URL = m_url, .APIKey = "ghs-demo-key", .Username = "garage", .Password = password, .Referentie = "T1"}
    End Function

    ''' <summary>
    ''' The description is set to the article number, so screens and lists can find the line by that
    ''' number. Each line asks for 2 pieces.
    ''' </summary>
    Private Shared Function Art(id As String, nr As String, intern As String) As Artikel
        Return New Artikel With {.ArtikelID = id, .Artikelnr = nr, .InternArtikelnr = intern, .Omschrijving = nr, .BestelAantal = 2}
    End Function

    <Fact>
    Public Sub J003_1_CartFilledInTheCatalogueIsTakenOverWithF12()
        Dim main As New MainControl
        Assert.True(main.InitializeData("ghs-demo-key", m_url, "garage", "welkom01", "1-ABC-23").IsOK)
        Using Screen003.CatalogueUser(Keys.F12)
            ' The dialog is modal, and the timer steps started by CatalogueUser are what drive it
            ' until F12 closes it with OK.
            Assert.Equal(DialogResult.OK, FrmShowUcFunctionKeys.ShowModuleDialog(main))
        End Using
        ' The disc is added twice (2, then the reset 1): one line of 3.
        Dim line = Assert.Single(main.Winkelwagen)
        ' The tuple checks the internal number, quantity 3, net price 41.6 and gross price 64 in
        ' one comparison.
        Assert.Equal(("P2001", 3D, 41.6D, 64D), (line.InternArtikelnr, line.BestelAantal, line.NettoPrijs, line.BrutoPrijs))
    End Sub

    <Fact>
    Public Sub F12IsOffWhileTheCartIsEmptyAndF4Cancels()
        Dim main As New MainControl, group As String = Nothing
        main.InitializeData("ghs-demo-key", m_url, "garage", "welkom01", "1-ABC-23")
        ' The steps pick the 1.4 TSI, press F12 while the cart is still empty, read the type
        ' label, and then press F4. The dialog must end with Cancel, so the F12 press must not
        ' have closed it.
        Using New Screen003(Sub(f) Screen003.ClickRow(Screen003.Find(f, "sccAutotypesCompleet"), "1.4 TSI"), Sub(f) Screen003.Key(f, Keys.F12),
                            Sub(f) group = Screen003.Find(f, "lblAutotype").Text, Sub(f) Screen003.Key(f, Keys.F4))
            Assert.Equal(DialogResult.Cancel, FrmShowUcFunctionKeys.ShowModuleDialog(main))
        End Using
        Assert.Equal("Volkswagen Golf VII 1.4 TSI", group)
        Assert.Empty(main.Winkelwagen)
    End Sub

    <Fact>
    Public Sub WrongLoginGivesTheCatalogueError()
        Dim res = New MainControl().InitializeData("ghs-demo-key", m_url, "garage", "fout", "1-ABC-23")
        Assert.False(res.IsOK)
        ' A wrong password gives error code "1".
        Assert.Equal("1", res.ErrorCode)
    End Sub

    <Fact>
    Public Sub J003_2_ArticleWithoutInternalNumberIsChosenAndOrdered()
        Dim o = Order()
        ' One queued step answers the first window that opens, choosing row 1 of the choice list.
        ' The assertion below shows the article with an empty internal number then carries P2101.
        Using New Screen003(Screen003.Answer(1))
            o.BestellijstAdd(Art("1", "OC 593/4", "P1001"))
            o.BestellijstAdd(Art("2", "GDB1550", ""))
        End Using
        Assert.Equal({"P1001", "P2101"}, o.Bestellijst.Select(Function(a) a.InternArtikelnr))
        Assert.True(o.BestellijstBestellen().IsOK)
        ' The order number must be greater than 1000.
        Assert.True(o.Ordernr > 1000)
    End Sub

    <Fact>
    Public Sub NotOrderedArticleIsReportedAfterTheOrder()
        Dim o = Order(), shown As String = Nothing
        ' The steps are: pick row 0 in the choice list, record the title of the next window, then
        ' click its OK. Picking row 0 leaves the article out of the list.
        Using New Screen003(Screen003.Answer(0), Sub(f) shown = f.Text, Screen003.Answer(0))
            o.BestellijstAdd(Art("1", "OC 593/4", "P1001"))
            o.BestellijstAdd(Art("2", "GDB1550", ""))
            Assert.Equal("P1001", Assert.Single(o.Bestellijst).InternArtikelnr)
            Assert.True(o.BestellijstBestellen().IsOK)
        End Using
        Assert.Equal("Onderstaande artikelen zijn NIET besteld:", shown)
        Assert.True(o.Ordernr > 1000)
    End Sub

    <Fact>
    Public Sub EmptyListOrWrongLoginOrdersNothing()
        Dim o = Order("fout")
        ' With an empty list the order stops with this message before any login matters.
        Assert.Equal("Geen artikelen gevonden om te bestellen.", o.BestellijstBestellen().ErrorMessage)
        o.BestellijstAdd(Art("1", "OC 593/4", "P1001"))
        Dim res = o.BestellijstBestellen()
        ' A failed login returns code "1" and leaves Ordernr at 0.
        Assert.Equal(("1", 0), (res.ErrorCode, o.Ordernr))
    End Sub

End Class

''' <summary>A user of the 003/004 screens under Xvfb: one step a timer tick, on the topmost form; a failing step closes the forms.</summary>
Friend Class Screen003
    Implements IDisposable

    ''' <summary>
    ''' A WinForms timer ticks on the UI thread only while a message loop runs, such as that of a
    ''' modal dialog. It fires every 300 ms.
    ''' </summary>
    Private ReadOnly m_timer As New Timer With {.Interval = 300}
    Private ReadOnly m_steps As Queue(Of Action(Of Form))

    Public Sub New(ParamArray steps As Action(Of Form)())
        ' Steps run in the order given, at most one per tick. The timer starts here, so the object
        ' must be created just before the dialog or call it drives.
        m_steps = New Queue(Of Action(Of Form))(steps)
        AddHandler m_timer.Tick, AddressOf OnTick
        m_timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs)
        ' With no steps left, or no open form, the tick does nothing, and remaining steps wait for
        ' a form to appear.
        If m_steps.Count = 0 OrElse Application.OpenForms.Count = 0 Then Return
        ' The last form in OpenForms is taken as the topmost one.
        Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
        Try
            ' The step is dequeued before it runs, so a step that throws is never retried.
            m_steps.Dequeue()(form)
        Catch ex As Exception
            Console.WriteLine("step on [{0}] failed: {1}", form.Text, ex)
            ' On failure the remaining steps are dropped and the form is closed, so a modal call
            ' returns instead of waiting forever.
            m_steps.Clear()
            form.Close()
        End Try
    End Sub

    Public Shared Function Find(root As Control, name As String) As Control
        ' The search is recursive, and First throws when no control has that name.
        Return root.Controls.Find(name, True).First()
    End Function

    ''' <summary>A left click on the first grid row below root showing text (in the named column, or the cell showing it).</summary>
    Public Shared Sub ClickRow(root As Control, text As String, Optional column As String = Nothing)
        Dim cell = Flatten(root).OfType(Of DataGridView)().SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)()).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) CStr(c.FormattedValue).Contains(text))
        ' When a column is given, the click moves to the same row's named column, for example
        ' colToevoegen.
        If column IsNot Nothing Then cell = cell.OwningRow.Cells(column)
        cell.DataGridView.CurrentCell = cell
        ' The protected OnCellMouseClick is called through reflection with a left click at offset
        ' 5,5 in the cell, so CellMouseClick handlers run without real mouse input.
        GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cell.DataGridView, {New DataGridViewCellMouseEventArgs(cell.ColumnIndex, cell.RowIndex, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
    End Sub

    Private Shared Function Flatten(c As Control) As IEnumerable(Of Control)
        ' This lists all descendants depth-first, each control before its children.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Flatten(x)))
    End Function

    ''' <summary>Types a quantity into the Aantal cell of the article row showing text.</summary>
    Public Shared Sub Quantity(form As Form, text As String, quantity As Decimal)
        Dim grid = CType(Find(form, "gcArtikelen"), DevExpress.XtraGrid.GridControl)
        Dim view = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' The first row whose Artikel description contains text gets focus; every row is assumed
        ' to be an Artikel.
        view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(h) CType(view.GetRow(h), Artikel).Omschrijving.Contains(text))
        view.FocusedColumn = view.Columns("BestelAantal")
        view.ShowEditor()
        view.ActiveEditor.EditValue = quantity
        ' CloseEditor commits the typed value to the row; without it the quantity stays only in
        ' the editor.
        view.CloseEditor()
    End Sub

    ''' <summary>A key pressed on the focused control.</summary>
    Public Shared Sub Key(form As Form, key As Keys)
        Dim c As Control = form
        ' This descends the ActiveControl chain to the innermost focused control.
        While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        End While
        ' &H100 is the Windows WM_KEYDOWN message.
        Dim down = Message.Create(c.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        ' PreProcessMessage lets the form's dialog-key handling, such as function keys or Enter,
        ' run first. Only if it does not handle the key is the message sent to WndProc as an
        ' ordinary key-down.
        If Not c.PreProcessMessage(down) Then GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {down})
    End Sub

    ''' <summary>Picks row [row] in the choice list (and presses Enter), or clicks OK on a message.</summary>
    Public Shared Function Answer(row As Integer) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is FrmKeuzeScherm Then
                       Dim list = Find(f, "IlbKeuzes")
                       list.Focus()
                       ' SelectedIndex is set late-bound, then Enter confirms the choice.
                       CallByName(list, "SelectedIndex", CallType.Let, row)
                       Key(f, Keys.Enter)
                   Else
                       ' On any other form, the first button whose text reads OK once the
                       ' ampersand is removed is clicked.
                       Flatten(f).OfType(Of IButtonControl)().First(Function(b) CType(b, Control).Text.Replace("&", "") = "OK").PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>Picks the 2.0 TDI of 1-ABC-23, adds the front discs twice (2, then 1) and presses lastKey.</summary>
    Public Shared Function CatalogueUser(lastKey As Keys) As Screen003
        ' The steps run in order: type 2, click Toevoegen, click Toevoegen again, then press
        ' lastKey.
        Return New Screen003(Sub(f) ClickRow(Find(f, "sccAutotypesCompleet"), "2.0 TDI"),
                             Sub(f) ClickRow(Find(f, "bvccGroepen"), "Remschijven"),
                             Sub(f) Quantity(f, "Remschijf", 2),
                             Sub(f) ClickRow(Find(f, "gcArtikelen"), "Remschijf", "colToevoegen"),
                             Sub(f) ClickRow(Find(f, "gcArtikelen"), "Remschijf", "colToevoegen"),
                             Sub(f) Key(f, lastKey))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops its ticks, so any steps still queued never run.
        m_timer.Dispose()
    End Sub

End Class
