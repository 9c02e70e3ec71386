' Jobs of part 003 PrineviaIxveLio (caller: 004's IxveLioVb6): the GHS catalogue screen and the order list, driven by a ScreenUser against stubs/Services.
Imports System.Reflection
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.IxveLio

Partial Public Class HostJobs

    Private Shared ReadOnly s_cellClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)

    Private Shared Function Module003() As Control
        Return Application.OpenForms.OfType(Of FrmShowUcFunctionKeys)().Single()
    End Function

    ''' <summary>A left click on the first row of the grid that shows text (in the named column, or the one showing text).</summary>
    Friend Shared Sub ClickRow003(grid As Control, text As String, Optional column As String = Nothing)
        Dim box = ScreenUser.Find(Of DataGridView)(grid)
        Dim cell = box.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) CStr(c.FormattedValue).Contains(text))
        If column IsNot Nothing Then cell = cell.OwningRow.Cells(column)
        Console.WriteLine("  click '{0}' in {1}{2}", text, grid.Name, If(column Is Nothing, "", "." & column))
        box.CurrentCell = cell
        s_cellClick.Invoke(box, {New DataGridViewCellMouseEventArgs(cell.ColumnIndex, cell.RowIndex, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
    End Sub

    ''' <summary>Types a quantity into the Aantal cell of the article row showing text.</summary>
    Private Shared Sub Quantity003(text As String, quantity As Decimal)
        Dim grid = ScreenUser.Find(Of DevExpress.XtraGrid.GridControl)(Module003(), "gcArtikelen")
        Dim view = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim box = ScreenUser.Find(Of DataGridView)(grid)
        view.FocusedRowHandle = box.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) CStr(c.FormattedValue).Contains(text))).Index
        view.FocusedColumn = view.Columns("BestelAantal")
        view.ShowEditor()
        view.ActiveEditor.EditValue = quantity
        view.CloseEditor()
        Console.WriteLine("  Aantal {0} for '{1}'", quantity, text)
    End Sub

    ''' <summary>A click on the side-bar item with this caption (start of the caption).</summary>
    Private Shared Sub Tab003(caption As String)
        Dim bv = ScreenUser.Find(Of DevExpress.XtraBars.Ribbon.BackstageViewControl)(Module003())
        For y = 0 To bv.Height Step 4
            Dim vi = bv.GetViewInfo().GetItemByPoint(New Point(20, y))
            If vi IsNot Nothing AndAlso (vi.Item.Caption & "").StartsWith(caption) Then
                Console.WriteLine("  side bar: {0}", vi.Item.Caption)
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bv, {New MouseEventArgs(MouseButtons.Left, 1, 20, y, 0)})
                Return
            End If
        Next
    End Sub

    ''' <summary>The grid in the selection column whose caption is caption.</summary>
    Private Shared Function Column003(caption As String) As Control
        Return Module003().Controls.Find("bvccGroepen", True)(0).Controls.Cast(Of Control)().First(Function(c) c.Controls.Find("groupMain", True)(0).Text = caption)
    End Function

    ''' <summary>The catalogue user: picks the car (when a choice is shown), adds 2 brake discs and 1 air filter, and takes the cart over with F12 (or F4).</summary>
    Friend Shared Function CatalogueUser003(carText As String, lastKey As Keys, Optional png As String = Nothing) As ScreenUser
        Return New ScreenUser(
            Sub(f)
                Dim cars = Module003().Controls.Find("sccAutotypesCompleet", True)(0)
                If cars.Visible Then ClickRow003(cars, carText)
                Console.WriteLine("  car: {0}", Module003().Controls.Find("lblAutotype", True)(0).Text)
            End Sub,
            Sub(f) ClickRow003(Column003("Remmen"), "Remschijven"),
            Sub(f) Quantity003("Remschijf", 2),
            Sub(f) ClickRow003(Module003().Controls.Find("gcArtikelen", True)(0), "Remschijf", "colToevoegen"),
            Sub(f) Tab003("Groepen"),
            Sub(f) ClickRow003(Column003("Filters"), "Luchtfilter"),
            Sub(f) ClickRow003(Module003().Controls.Find("gcArtikelen", True)(0), "Luchtfilter", "colToevoegen"),
            Sub(f) Tab003("Winkelwagen"),
            Sub(f)
                If png IsNot Nothing Then ScreenUser.Shot(f, png)
                ScreenUser.Key(CType(Module003(), Form), lastKey)
            End Sub)
    End Function

    ''' <summary>J003-1 [plate] [car] [F12|F4] [png]: the catalogue screen for a licence plate as 004 shows it; the user fills the cart; prints the cart taken over.</summary>
    Public Shared Sub J003_1(args As String())
        Dim ghs = GhsSettings()
        Dim main As New MainControl
        Dim init = main.InitializeData(ghs.ApiKey, ghs.ApiUrl, ghs.Username, ghs.Password, Arg(args, 0, "1-ABC-23"))
        Console.WriteLine("InitializeData: IsOK={0} {1} {2}", init.IsOK, init.ErrorCode, init.ErrorMessage)
        Dim result As DialogResult
        Using CatalogueUser003(Arg(args, 1, "2.0 TDI"), If(Arg(args, 2, "F12") = "F4", Keys.F4, Keys.F12), Arg(args, 3, Nothing))
            result = FrmShowUcFunctionKeys.ShowModuleDialog(main, FormBorderStyle.Sizable, True, FormStartPosition.CenterScreen, False, Nothing, True)
        End Using
        Console.WriteLine("ShowModuleDialog -> {0}; cart {1} line(s):", result, main.Winkelwagen.Count)
        For Each a In main.Winkelwagen
            Console.WriteLine("  [{0}] {1} {2} - {3} x{4}: bruto {5:0.00} netto {6:0.00}", a.InternArtikelnr, a.Artikelnr, a.Fabrikant, a.Omschrijving, a.BestelAantal, a.BrutoPrijs, a.NettoPrijs)
        Next
    End Sub

    ''' <summary>The user answers the dialog on top: picks row [row] in the choice list (and presses Enter), or clicks OK on a message.</summary>
    Friend Shared Function Answer003(row As Integer) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is FrmKeuzeScherm Then
                       ScreenUser.SelectRow(f, "IlbKeuzes", row)
                       ScreenUser.Key(f, Keys.Enter)
                   Else
                       ScreenUser.Click(f, "OK")
                   End If
               End Sub
    End Function

    ''' <summary>J003-2 [row]: an order list of two articles, the second without internal number, so the choice list shows and the user picks row [row] (0 = "Niet bestellen"); prints the order.</summary>
    Public Shared Sub J003_2(args As String())
        Dim ghs = GhsSettings()
        Dim order As New Bestellen With {.URL = ghs.ApiUrl, .APIKey = ghs.ApiKey, .Username = ghs.Username, .Password = ghs.Password, .Referentie = "WO-2024-0815", .Opmerking = "J003-2", .LeverModus = Bestellen.LeverModi.Bezorgen}
        Using New ScreenUser(Answer003(CInt(Arg(args, 0, "1"))), Answer003(CInt(Arg(args, 0, "1"))))
            order.BestellijstAdd(New Artikel With {.ArtikelID = "1", .Artikelnr = "OC 593/4", .InternArtikelnr = "P1001", .Omschrijving = "Oliefilter", .BestelAantal = 2})
            order.BestellijstAdd(New Artikel With {.ArtikelID = "2", .Artikelnr = "GDB1550", .InternArtikelnr = "", .Omschrijving = "Remblokken voor", .BestelAantal = 1})
            For Each a In order.Bestellijst
                Console.WriteLine("  to order: [{0}] {1} {2} x{3}", a.InternArtikelnr, a.Artikelnr, a.Omschrijving, a.BestelAantal)
            Next
            Dim res = order.BestellijstBestellen()
            Console.WriteLine("BestellijstBestellen: IsOK={0} {1} {2}; Ordernr {3}", res.IsOK, res.ErrorCode, res.ErrorMessage, order.Ordernr)
        End Using
    End Sub

End Class
