' Jobs of part 013 PrineviaArtikelInfoLeverancierWi: FrmArtikelInfo opened as VB6 opens an InteropForm.
Imports System.Reflection
Imports Prinevia.ArtikelInfoLeverancier.Winforms

Partial Public Class HostJobs

    ''' <summary>J013-1 [article] [F12|F4] [row] [png]: sets the form's properties, calls GetArtikelInfo and shows it; the user clicks grid row [row] (0 the article, 1.. its alternatives) and presses the key; the host prints Result.</summary>
    Public Shared Sub J013_1(args As String())
        Dim key = If(Arg(args, 1, "F12") = "F4", Keys.F4, Keys.F12)
        Using frm As New FrmArtikelInfo With {.WebserviceURL = Setting("ServicesUrl") & "/WebShopInterface.asmx", .Artikelnummer = Arg(args, 0, "OF-1234"),
                                              .Aantal = 1, .AppID = 1, .AppSecret = "secret", .UserName = "user", .UserPassword = "password", .FiliaalNr = 1}
            frm.GetArtikelInfo()
            Using New ScreenUser(Sub(f) ClickRow(f, CInt(Arg(args, 2, "1"))),
                                 Sub(f) If args.Length > 3 Then ScreenUser.Shot(f, args(3)),
                                 Sub(f) ScreenUser.Key(f, key))
                Console.WriteLine("FrmArtikelInfo -> {0}", frm.ShowDialog())
            End Using
            Console.WriteLine("Result: " & If(frm.Result Is Nothing, "Nothing", ArtikelLine(frm.Result)))
            Console.WriteLine("Artikelnummer {0}, Artikelgroep {1}", frm.Artikelnummer, frm.Artikelgroep)
        End Using
    End Sub

    ''' <summary>Lists the grid's rows, then clicks the first cell of row with the left mouse button.</summary>
    Private Shared Sub ClickRow(form As Form, row As Integer)
        Dim grid = ScreenUser.Find(Of DataGridView)(form)
        For Each r As DataGridViewRow In grid.Rows
            Console.WriteLine("  row {0}: {1}", r.Index, String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue)))
        Next
        Dim cell = grid.GetCellDisplayRectangle(0, row, False)
        Dim pos = New IntPtr((cell.Y + cell.Height \ 2) << 16 Or (cell.X + 5))
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each msg In {&H201, &H202}
            wndProc.Invoke(grid, New Object() {Message.Create(grid.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), pos)})
        Next
        Console.WriteLine("  [{0}] click row {1}", form.Text, row)
    End Sub

End Class
