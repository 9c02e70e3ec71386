' Tests of part 011 PrineviaShopportalClient against the Shop Portal stand-in; the portal window is driven by timer steps (see Screens).
Imports System.Net
Imports System.Reflection
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.ShopportalClient
Imports Xunit

Public Class P011_Shopportal
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        m_url = services.Url
        Screens.PointAt(GetType(ShopPortal), "Prinevia_EWShopportal_EW_Shopportal_MainApi_MainApi", m_url & "/shopportal/MainApi.asmx")
        Screens.PointAt(GetType(ShopPortal), "Prinevia_EWShopportal_EW_Shopportal_ThirdPartyApi_ThirdPartyApi", m_url & "/shopportal/ThirdPartyApi.asmx")
    End Sub

    Private Shared Function CartOnServer(apiKey As String, pwd As String) As Integer
        Return New EW.Shopportal.ThirdPartyApi.ThirdPartyApi().GetShoppingCart(apiKey, "garage", pwd).Length
    End Function

    <Fact>
    Public Sub J011_1_PortalCartIsTakenOverWithTheOrderButton()
        Dim portal As New ShopPortal
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-vandijk-7", "garage", "portal1", "12-ABC-3"),
                    Function(f) Screens.Add(f, 0), Function(f) Screens.Add(f, 0), Function(f) Screens.Browse(f, "http://bestel/"))
        Assert.Equal(ShopPortalResult.Processed, portal.Result)
        Dim item = portal.ShoppingCartItems.Single()
        Assert.Equal({"OC 593/4", "12", "500101", "2", "9.07"}, {item.Artikelnr, CStr(item.Artikelgroep), CStr(item.InternArtikelnr), CStr(item.Aantal), item.Nettoprijs.ToString(Globalization.CultureInfo.InvariantCulture)})
        Assert.Equal(0, CartOnServer("sp-vandijk-7", "portal1"))
    End Sub

    <Fact>
    Public Sub J011_2_SupplierIsChosenFromTheMembers()
        Dim grossier As ShopPortalGrossier = Nothing
        Screens.Run(Sub(host) grossier = New ShopPortal().SelectLeverancier(), Function(f) Screens.Choose(f, 1))
        Assert.Equal({"12", "Autoparts Noord", "sp-noord-12"}, {CStr(grossier.GrossierID), grossier.Naam, grossier.ApiKey})
    End Sub

    <Fact>
    Public Sub J011_3_F11OrdersThePortalCartThenAChangedLineIsOrdered()
        Dim portal As New ShopPortal
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-noord-12", "garage", "portal2", ""),
                    Function(f) Screens.Add(f, 1), Function(f) Screens.Key(f, Keys.F11), Function(f) Screens.Choose(f, 0))
        Assert.True(portal.DirectBesteldLevermethode.Afhalen)
        Assert.InRange(portal.OrderResponse.OrdernrLeverancier, 1200001L, 1200099L)
        Assert.Equal("C 27 009", portal.ShoppingCartItems.Single().Artikelnr)
        Dim item = portal.GetShoppingCartItem(0)
        item.Aantal = 3
        Assert.Equal(1, portal.UpdateCartItem("sp-noord-12", "garage", "portal2", item))
        Assert.Equal(portal.OrderResponse.OrdernrLeverancier + 1, portal.OrderShoppingCart("sp-noord-12", "garage", "portal2", "WO-1", "", 1, Today, True))
        Assert.Equal(0, CartOnServer("sp-noord-12", "portal2"))
    End Sub

    <Fact>
    Public Sub ClosingWithF4WithoutTakingOverCancels()
        Dim portal As New ShopPortal
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-vandijk-7", "garage", "portal1", ""), Function(f) Screens.Key(f, Keys.F4))
        Assert.Equal(ShopPortalResult.Cancelled, portal.Result)
        Assert.Empty(portal.ShoppingCartItems)
    End Sub

    <Fact>
    Public Sub OrderingAnEmptyCartIsAProblemAndKeepsThePortalOpen()
        Dim portal As New ShopPortal
        Dim message As String = Nothing
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-noord-12", "garage", "portal2", ""),
                    Function(f) Screens.Key(f, Keys.F11), Function(f) Screens.Choose(f, 1), Function(f) Screens.Answer(f, message), Function(f) Screens.Key(f, Keys.F4))
        Assert.Contains("De winkelwagen is leeg", message)
        Assert.Equal(ShopPortalResult.Problem, portal.Result)
    End Sub

    <Fact>
    Public Sub MaintenanceRequestFillsTheCartWithTheGenericArticles()
        Dim portal As New ShopPortal
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-vandijk-7", "garage", "portal1", "", 12345, New List(Of ShopPortalGenArtAantal) From {New ShopPortalGenArtAantal(7, 2), New ShopPortalGenArtAantal(82, 1)}),
                    Function(f) Screens.Key(f, Keys.F12))
        Assert.Equal({"00500101 OC 593/4 000012 (2)", "00500103 0 986 479 098 000030 (1)"}, portal.ShoppingCartItems.Select(Function(i) i.ToString()))
    End Sub

    <Fact>
    Public Sub AWrongLoginOpensNoPortal()
        Dim portal As New ShopPortal
        Dim message As String = Nothing, completed = False
        AddHandler portal.PortalCompleted, Sub() completed = True
        Screens.Run(Sub(host) portal.StartPortal(host, "sp-vandijk-7", "garage", "fout", ""), Function(f) Screens.Answer(f, message))
        Assert.Contains("geen geldige URL", message)
        Assert.Contains("Ongeldige", portal.LastException.Message)
        Assert.False(completed)
        Assert.Equal(ShopPortalResult.Initialized, portal.Result)
    End Sub

End Class

''' <summary>Drives the screens a call opens, as a user would: one step a timer tick on the topmost form; a step answering False is tried again.</summary>
Friend Module Screens

    ''' <summary>Points an app-scoped My.Settings value of the assembly of t at this machine's stand-in.</summary>
    Public Sub PointAt(t As Type, name As String, value As String)
        Dim settings = t.Assembly.GetTypes().Single(Function(x) x.Name = "MySettings")
        CType(settings.GetProperty("Default").GetValue(Nothing), Global.System.Configuration.ApplicationSettingsBase)(name) = value
    End Sub

    ''' <summary>Makes the call with the caller's window open (it is handed to the call) and the steps acting on the screens the call opens.</summary>
    Public Sub Run(call_ As Action(Of Form), ParamArray steps As Func(Of Form, Boolean)())
        ' Forms left by earlier tests go (the host runs one job a process). The host has one UI thread; xunit runs tests on several. Mono's WinForms context posts to one static control: it is made here,
        ' so background work started by the call comes back to this thread.
        For Each leftOver In Application.OpenForms.Cast(Of Form)().ToList()
            leftOver.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim context = Threading.SynchronizationContext.Current
        Dim invoker As New Control
        invoker.CreateControl()
        GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, invoker)
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim queue As New Queue(Of Func(Of Form, Boolean))(steps)
        Dim busy = False, idle = 0
        Using t As New Timer With {.Interval = 250}
            AddHandler t.Tick, Sub()
                                   Dim form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                                   ' A screen that no step moves on for 30 s is closed, so the test fails instead of waiting.
                                   idle += 1
                                   If idle > 120 AndAlso form IsNot Nothing Then form.Close() : idle = 0
                                   If busy OrElse queue.Count = 0 OrElse form Is Nothing Then Return
                                   busy = True
                                   Try
                                       If queue.Peek()(form) Then queue.Dequeue() : idle = 0
                                   Finally
                                       busy = False
                                   End Try
                               End Sub
            t.Start()
            Using host As New Form With {.Text = "EasyWork", .ShowInTaskbar = False}
                host.Show()
                call_(host)
            End Using
        End Using
        Threading.SynchronizationContext.SetSynchronizationContext(context)
        Assert.Empty(queue)
    End Sub

    Private Function Find(Of T As Control)(root As Control) As T
        For Each c As Control In root.Controls
            Dim found = If(TryCast(c, T), Find(Of T)(c))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks the n-th add link of the shown page: its request is made for the browser.</summary>
    Public Function Add(form As Form, n As Integer) As Boolean
        Dim b = Find(Of Prinevia.MultiBrowser.MultiBrowser)(form)
        If b Is Nothing OrElse b.Url Is Nothing Then Return False
        Dim links = Text.RegularExpressions.Regex.Matches(b.DocumentText, "href=""([^""]*add\?[^""]*)""")
        If links.Count <= n Then Return False
        b.Focus()
        Using wc As New WebClient
            wc.DownloadString(New Uri(b.Url, WebUtility.HtmlDecode(links(n).Groups(1).Value)))
        End Using
        Return True
    End Function

    Public Function Browse(form As Form, url As String) As Boolean
        Dim b = Find(Of Prinevia.MultiBrowser.MultiBrowser)(form)
        If b Is Nothing OrElse b.DocumentText = "" Then Return False
        b.Navigate(url)
        Return True
    End Function

    ''' <summary>Presses a key on a screen with function keys (its form previews keys).</summary>
    Public Function Key(form As Form, k As Keys) As Boolean
        Dim b = Find(Of Prinevia.MultiBrowser.MultiBrowser)(form)
        If TypeOf form IsNot FrmShowUcFunctionKeys OrElse (b IsNot Nothing AndAlso b.DocumentText = "") Then Return False
        Press(form, k)
        Return True
    End Function

    ''' <summary>Picks row n of a choice list and presses Enter.</summary>
    Public Function Choose(form As Form, n As Integer) As Boolean
        If TypeOf form IsNot FrmKeuzeScherm Then Return False
        Dim list = form.Controls.Find("IlbKeuzes", True)(0)
        CallByName(list, "SelectedIndex", CallType.Let, n)
        Press(list, Keys.Enter)
        Return True
    End Function

    ''' <summary>The key goes through the control's KeyDown once this step has returned, as a typed key would.</summary>
    Private Sub Press(c As Control, k As Keys)
        c.BeginInvoke(Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)}))
    End Sub

    ''' <summary>Reads a message box and answers it with its first button.</summary>
    Public Function Answer(form As Form, ByRef message As String) As Boolean
        If form.GetType().Name <> "MessageBoxForm" Then Return False
        message = CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
        form.Controls.OfType(Of Button)().First().PerformClick()
        Return True
    End Function

End Module
