' Jobs of part 026 PrineviaWebshopsVB6: its COM classes ShopPortalVb6 and WebShop are made with CreateObject and called late-bound, as the VB6 program does;
' the screens they open are driven as a user would (see Jobs011.vb).

Partial Public Class HostJobs

    ''' <summary>J026-1 [apiKey] [user] [password]: StartPortal for plate 12-ABC-3; the user adds parts and presses F12; GetResult, GetCartItemsCount and GetArtikel per line.</summary>
    Public Shared Sub J026_1(args As String())
        Dim portal = CreateObject("Prinevia.Webshops.VB6.ShopPortalVb6")
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) ClickLink(f, "/add?", 2), Function(f) ClickLink(f, "/add?", 0), Function(f) Press(f, Keys.F12))
            portal.StartPortal(Arg(args, 0, "sp-vandijk-7"), Arg(args, 1, "garage"), Arg(args, 2, "portal1"), "12-ABC-3", "Shop Portal", False)
        End Using
        Console.WriteLine("GetResult {0}, GetCartItemsCount {1}", portal.GetResult(), portal.GetCartItemsCount())
        For i = 0 To portal.GetCartItemsCount() - 1
            Dim artikelnr = "", artikelgroep = "", omschrijving = "", intern = 0, netto = 0.0, bruto = 0.0, aantal = 0.0
            portal.GetArtikel(i, artikelnr, artikelgroep, intern, omschrijving, netto, bruto, aantal)
            Console.WriteLine("  GetArtikel({0}): {1} x {2} groep {3} intern {4} '{5}' netto {6:0.00} bruto {7:0.00}", i, aantal, artikelnr, artikelgroep, intern, omschrijving, netto, bruto)
        Next
        Console.WriteLine("GetArtikel({0}) -> {1}", portal.GetCartItemsCount(), portal.GetArtikel(portal.GetCartItemsCount(), "", "", 0, "", 0.0, 0.0, 0.0))
    End Sub

    ''' <summary>Per supplier of the Shop Portal (its API key): the garage's portal password and a part from that supplier's range.</summary>
    Private Shared ReadOnly s_portal026 As New Dictionary(Of String, (Wachtwoord As String, Artikelnr As String, Groep As String, Intern As Integer, Omschrijving As String, Netto As Double, Bruto As Double)) From {
        {"sp-vandijk-7", ("portal1", "OC 593/4", "12", 500101, "Oliefilter Mahle", 9.07, 12.95)},
        {"sp-noord-12", ("portal2", "HU 7020 z", "12", 600201, "Oliefilter element Mann", 10.15, 14.5)}}

    ''' <summary>J026-2 [row] [user] [password]: SelectLeverancier (the user picks row [row]), UpdateCartItem puts a part of that supplier in its cart and changes it
    ''' to 3 pieces, OrderShoppingCart orders it for delivery tomorrow.</summary>
    Public Shared Sub J026_2(args As String())
        Dim portal = CreateObject("Prinevia.Webshops.VB6.ShopPortalVb6")
        Dim id = 0, naam = "", apiKey = ""
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) Choose(f, CInt(Arg(args, 0, "1"))))
            Console.WriteLine("SelectLeverancier -> {0}: {1} '{2}' {3}", portal.SelectLeverancier(id, naam, apiKey), id, naam, apiKey)
        End Using
        If Not s_portal026.ContainsKey(apiKey) Then Console.WriteLine("no supplier the host has an account with") : Return
        Dim a = s_portal026(apiKey), user = Arg(args, 1, "garage"), pwd = Arg(args, 2, a.Wachtwoord)
        For Each aantal In {1.0, 3.0}
            Console.WriteLine("UpdateCartItem {0} x {1} -> {2} lines", a.Artikelnr, aantal, portal.UpdateCartItem(apiKey, user, pwd, a.Artikelnr, a.Groep, a.Intern, a.Omschrijving, a.Netto, a.Bruto, aantal))
        Next
        Console.WriteLine("OrderShoppingCart -> supplier order {0}", portal.OrderShoppingCart(apiKey, user, pwd, "WO-4711", "J026-2", 1, Format(Today.AddDays(1), "ddMMyyyy"), True))
    End Sub

    ''' <summary>J026-3 [webshopID] [Chromium]: StartWebshop(MultiBrowser) on a webshop of WebshopVastGeg (Vrooam by default); the user adds two parts and presses F11;
    ''' GetArtikelAantal and GetArtikelInfoRegel per line.</summary>
    Public Shared Sub J026_3(args As String())
        Dim conn = Setting("EasyWork"), id = CInt(Arg(args, 0, "17"))
        If Not StoreWebshop(conn, Setting("ServicesUrl"), id) Then Return
        Dim shop = CreateObject("Prinevia.Webshops.VB6.WebShop")
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) ClickLink(f, "/add?", 0), Function(f) ClickLink(f, "/add?", 1), Function(f) Press(f, Keys.F11))
            Console.WriteLine("StartWebshop -> {0}", If(args.Length > 1, shop.StartWebshopMultiBrowser(conn, id, "12-ABC-3", args(1) = "Chromium"), shop.StartWebshop(conn, id, "12-ABC-3")))
        End Using
        Console.WriteLine("GetArtikelAantal {0}", shop.GetArtikelAantal())
        For i = 0 To shop.GetArtikelAantal() - 1
            Dim nr = "", groep = 0, internEW = 0, internLev = "", oms = "", netto = 0.0, bruto = 0.0, aantal = 0.0, merk = "", importeren = False, bestellen = False, besteld = 0.0
            shop.GetArtikelInfoRegel(i, nr, groep, internEW, internLev, oms, netto, bruto, aantal, merk, importeren, bestellen, besteld)
            Console.WriteLine("  GetArtikelInfoRegel({0}): {1} x {2} '{3}' {4} groep {5} leverancier {6} netto {7:0.00} bruto {8:0.00} importeren {9} bestellen {10}",
                              i, aantal, nr, oms, merk, groep, internLev, netto, bruto, importeren, bestellen)
        Next
    End Sub

End Class
