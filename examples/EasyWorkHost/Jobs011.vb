' Jobs of part 011 PrineviaShopportalClient (caller: 026 ShopPortalVb6): the shop portal in its browser window, driven as a user would
' (clicking the portal's add links, F12 takes the cart over, F11 orders it), against the Shop Portal stand-in.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.ShopportalClient

Partial Public Class HostJobs

    ''' <summary>J011-1 [apiKey] [user] [password] [F12|link]: opens the portal of a supplier for plate 12-ABC-3; the user adds two parts (one twice)
    ''' and presses F12 (or clicks the portal's order button, http://bestel/); prints the taken-over cart.</summary>
    Public Shared Sub J011_1(args As String())
        Dim portal As New ShopPortal
        Dim takeOver As Func(Of Form, Boolean) = If(Arg(args, 3, "F12") = "link", Function(f) ClickLink(f, "bestel/", 0, True), Function(f) Press(f, Keys.F12))
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) ClickLink(f, "/add?", 0), Function(f) ClickLink(f, "/add?", 1), Function(f) ClickLink(f, "/add?", 1), takeOver)
            portal.StartPortal(host, Arg(args, 0, "sp-vandijk-7"), Arg(args, 1, "garage"), Arg(args, 2, "portal1"), "12-ABC-3")
        End Using
        PrintPortal(portal)
    End Sub

    ''' <summary>J011-2 [row]: the supplier list of the Shop Portal; the user picks row [row] and presses Enter.</summary>
    Public Shared Sub J011_2(args As String())
        Dim grossier As ShopPortalGrossier
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) Choose(f, CInt(Arg(args, 0, "1"))))
            grossier = New ShopPortal().SelectLeverancier()
        End Using
        Console.WriteLine("SelectLeverancier: " & If(grossier Is Nothing, "Nothing", $"{grossier.GrossierID} '{grossier.Naam}' {grossier.ApiKey}"))
    End Sub

    ''' <summary>J011-3 [apiKey] [user] [password]: in the portal the user adds a part and presses F11, picks delivery tomorrow; then the host changes
    ''' the ordered line to 3 pieces with UpdateCartItem and orders that cart with OrderShoppingCart.</summary>
    Public Shared Sub J011_3(args As String())
        Dim portal As New ShopPortal
        Dim apiKey = Arg(args, 0, "sp-noord-12"), user = Arg(args, 1, "garage"), pwd = Arg(args, 2, "portal2")
        Using host = HostWindow(), steps = New ScreenSteps(Function(f) ClickLink(f, "/add?", 0), Function(f) Press(f, Keys.F11), Function(f) Choose(f, 2))
            portal.StartPortal(host, apiKey, user, pwd, "12-ABC-3", "Bestellen bij de leverancier")
        End Using
        PrintPortal(portal)
        If portal.ShoppingCartItemCount = 0 Then Return
        Console.WriteLine("ordered with F11 ({0}): supplier order {1}", portal.DirectBesteldLevermethode?.DisplayText, portal.OrderResponse?.OrdernrLeverancier)
        Dim item = portal.GetShoppingCartItem(0)
        item.Aantal = 3
        Console.WriteLine("UpdateCartItem {0} -> {1} lines", item, portal.UpdateCartItem(apiKey, user, pwd, item))
        Console.WriteLine("OrderShoppingCart -> supplier order {0}", portal.OrderShoppingCart(apiKey, user, pwd, "WO-4711", "J011-3", 1, Today.AddDays(1), True))
    End Sub

    ''' <summary>The calling program's main window, open while a job runs: screens and background work come back to its UI thread.</summary>
    Friend Shared Function HostWindow() As Form
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim f As New Form With {.Text = "EasyWork", .ShowInTaskbar = False}
        f.Show()
        Return f
    End Function

    Private Shared Sub PrintPortal(portal As ShopPortal)
        Console.WriteLine("Result {0}, {1} cart lines{2}", portal.Result, portal.ShoppingCartItemCount, If(portal.LastException Is Nothing, "", ": " & portal.LastException.Message))
        For Each i In portal.ShoppingCartItems
            Console.WriteLine("  {0} '{1}' netto {2:0.00} bruto {3:0.00}", i, i.Omschrijving, i.Nettoprijs, i.Brutoprijs)
        Next
    End Sub

    ''' <summary>Clicks the n-th link of the browser page whose address holds part (an add link's request is made for the browser,
    ''' which would replay it on a reload); False while no such page is shown.</summary>
    Friend Shared Function ClickLink(form As Form, part As String, n As Integer, Optional browse As Boolean = False) As Boolean
        Dim b = ScreenUser.Find(Of Prinevia.MultiBrowser.MultiBrowser)(form)
        If b Is Nothing OrElse b.Url Is Nothing Then Return False
        Dim links = HostJobs.Links(New KeyValuePair(Of Uri, String)(b.Url, b.DocumentText), part)
        If links.Count <= n Then Return False
        Console.WriteLine("  [{0}] '{1}': click {2}", form.Text, Title(b.DocumentText), links(n).PathAndQuery)
        b.Focus()
        If browse Then b.Navigate(links(n)) Else Fetch(links(n))
        Return True
    End Function

    ''' <summary>Presses a key in the browser window once its page is shown.</summary>
    Friend Shared Function Press(form As Form, key As Keys) As Boolean
        Dim b = ScreenUser.Find(Of Prinevia.MultiBrowser.MultiBrowser)(form)
        If b Is Nothing OrElse b.DocumentText = "" Then Return False
        ScreenUser.Key(form, key)
        Return True
    End Function

    ''' <summary>Picks row n of a choice list (FrmKeuzeScherm) and presses Enter.</summary>
    Friend Shared Function Choose(form As Form, n As Integer) As Boolean
        If TypeOf form IsNot FrmKeuzeScherm Then Return False
        ScreenUser.SelectRow(form, "IlbKeuzes", n)
        ScreenUser.Key(form, Keys.Enter)
        Return True
    End Function

End Class

''' <summary>Acts on the topmost screen as a user would, one step a tick; a step answering False (its screen is not there yet) is tried again.</summary>
Friend Class ScreenSteps
    Implements IDisposable

    Private ReadOnly m_timer As New Timer With {.Interval = 300}
    Private ReadOnly m_steps As Queue(Of Func(Of Form, Boolean))
    Private m_busy As Boolean
    Private m_idle As Integer

    Public Sub New(ParamArray steps As Func(Of Form, Boolean)())
        m_steps = New Queue(Of Func(Of Form, Boolean))(steps)
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        If Application.OpenForms.Count = 0 Then Return
        Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
        m_idle += 1
        If m_idle * m_timer.Interval > 30000 Then HostJobs.StepFailed(form, If(m_steps.Count > 0, "its screen did not come within 30 s", "the screen stayed open 30 s after the last step"))
        If m_busy Then Return
        m_busy = True
        Try
            If m_steps.Count > 0 AndAlso m_steps.Peek()(form) Then
                m_steps.Dequeue()
                m_idle = 0
            ElseIf form.GetType().Name = "MessageBoxForm" Then
                ' A message no step waits for: the user reads it and presses Enter.
                Console.WriteLine("  [{0}] {1}", form.Text, form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(form))
                ScreenUser.Key(form, Keys.Enter)
            End If
        Catch ex As Exception
            HostJobs.StepFailed(form, ex.Message)
        Finally
            m_busy = False
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub

End Class
