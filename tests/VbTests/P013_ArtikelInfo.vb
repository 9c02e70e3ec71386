' Tests of part 013 PrineviaArtikelInfoLeverancierWi.
Imports System.Reflection
Imports Prinevia.ArtikelInfoLeverancier.Winforms
Imports Xunit

''' <summary>
''' The web service address is the services fixture's base Url plus the asmx path that
''' FrmArtikelInfo calls.
''' </summary>
Public Class P013_ArtikelInfo
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        m_url = services.Url & "/WebShopInterface.asmx"
    End Sub

    ''' <summary>Opens the form for OF-1234 as the host does; once shown, clicks grid row `row` and presses `key`. Returns the grid's article numbers.</summary>
    Private Function Pick(frm As FrmArtikelInfo, row As Integer, key As Keys, ByRef dialogResult As DialogResult) As String()
        Dim rows As String() = Nothing
        frm.WebserviceURL = m_url
        frm.Artikelnummer = "OF-1234"
        frm.Aantal = 1
        ' The article data is fetched before the modal loop starts, so the grid is already filled
        ' when the timer fires.
        frm.GetArtikelInfo()
        ' The timer runs inside ShowDialog's message loop. It stops itself first so the tick body
        ' runs only once. It sends a left-button down and up 5 pixels inside cell (0, row), with y
        ' in the high 16 bits and x in the low 16 bits of lParam, through the protected WndProc
        ' reached by reflection. It then sends the key to the form's OnKeyDown. If the key did not
        ' set a DialogResult, it closes the form so ShowDialog returns.
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   Dim grid = frm.Controls.Find("GcArtikelen", True)(0).Controls.OfType(Of DataGridView)().First()
                                   rows = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                                   Dim cell = grid.GetCellDisplayRectangle(0, row, False)
                                   Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   For Each msg In {&H201, &H202}
                                       wndProc.Invoke(grid, {Message.Create(grid.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), New IntPtr((cell.Y + 5) << 16 Or (cell.X + 5)))})
                                   Next
                                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(key)})
                                   If frm.DialogResult = DialogResult.None Then frm.Close()
                               End Sub
            t.Start()
            dialogResult = frm.ShowDialog()
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub J013_1_F12ReturnsTheClickedAlternative()
        Using frm As New FrmArtikelInfo
            Dim result As DialogResult
            ' Row index 2 is the third article; F12 returns it with DialogResult.OK, and the test
            ' checks its net price to two decimals.
            Assert.Equal({"OF-1234", "OF-1235", "OF-9000"}, Pick(frm, 2, Keys.F12, result))
            Assert.Equal(DialogResult.OK, result)
            Assert.Equal("OF-9000", frm.Result.Artikelnummer)
            Assert.Equal(7.2, frm.Result.NettoPrijs, 2)
        End Using
    End Sub

    <Fact>
    Public Sub F4CancelsAndGivesNoResult()
        Using frm As New FrmArtikelInfo
            Dim result As DialogResult
            ' F4 ends the dialog with Cancel and leaves Result as Nothing, whichever row was
            ' clicked.
            Pick(frm, 1, Keys.F4, result)
            Assert.Equal(DialogResult.Cancel, result)
            Assert.Null(frm.Result)
        End Using
    End Sub

End Class
