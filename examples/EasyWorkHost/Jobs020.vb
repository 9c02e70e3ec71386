' Jobs of part 020 PrineviaWebshops (caller: 026 WebShop): mdlWebshop on a webshop of WebshopVastGeg, shown maximized as 026 shows it, driven as a user
' would (the shop page's add links, F11 imports, F10 orders through mdlWebshopDirectBestellen), against the webshop stand-ins.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyWork.Core
Imports Prinevia.Webshops

Partial Public Class HostJobs

    ''' <summary>J020-1 [webshopID]: opens the webshop (Mijn Grossier by default) for plate 12-ABC-3; the user adds two parts and presses F11; prints the imported parts.</summary>
    Public Shared Sub J020_1(args As String())
        ShowWebshop(CInt(Arg(args, 0, "10")), Function(f) ClickLink(f, "/add?", 0), Function(f) ClickLink(f, "/add?", 1), Function(f) Press(f, Keys.F11))
    End Sub

    ''' <summary>J020-2 [webshopID]: as J020-1, but the user presses F10: the order dialog lists the parts and delivery methods, the user presses F10 there
    ''' and the parts are ordered with the first delivery method.</summary>
    Public Shared Sub J020_2(args As String())
        ShowWebshop(CInt(Arg(args, 0, "10")), Function(f) ClickLink(f, "/add?", 0), Function(f) ClickLink(f, "/add?", 1), Function(f) ClickLink(f, "/add?", 1),
                    Function(f) Press(f, Keys.F10), AddressOf OrderDialog)
    End Sub

    Private Shared Sub ShowWebshop(id As Integer, ParamArray steps As Func(Of Form, Boolean)())
        Dim conn = Setting("EasyWork")
        If Not StoreWebshop(conn, Setting("ServicesUrl"), id) Then Return
        Using host = HostWindow(), shop = New mdlWebshop(), user = New ScreenSteps(steps)
            Console.WriteLine("Init -> {0}", shop.Init(DboWebshopVastGegRow.GetWebshopById(conn, 0, id), True, "12-ABC-3"))
            Console.WriteLine("{0} -> {1}", shop.Caption, FrmShowUcFunctionKeys.ShowModuleDialog(shop, FormBorderStyle.Sizable, False, FormStartPosition.CenterParent, Enums.WindowSizeMode.Maximized, host, False))
            Console.WriteLine("Artikelen: {0}{1}", shop.Artikelen.Count, If(shop.Levermethode Is Nothing, "", ", Levermethode " & shop.Levermethode.DisplayText))
            shop.Artikelen.ForEach(Sub(a) Console.WriteLine("  {0}{1}", ArtikelText(a), If(a.Bestellen, " (besteld)", "")))
        End Using
    End Sub

    ''' <summary>In the order dialog: prints its lines and keys, and presses F10.</summary>
    Private Shared Function OrderDialog(form As Form) As Boolean
        If ScreenUser.Find(Of mdlWebshopDirectBestellen)(form) Is Nothing Then Return False
        ScreenUser.PrintGrid(form, "gvRegels")
        ScreenUser.PrintKeys(form)
        ScreenUser.Key(form, Keys.F10)
        Return True
    End Function

End Class
