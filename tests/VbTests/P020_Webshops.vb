' Tests of part 020 PrineviaWebshops: mdlWebshop shown as 026 shows it, driven by timer steps (see Screens), on the webshop stand-ins.
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyWork.Core
Imports Prinevia.Webshops
Imports Xunit

Public Class P020_Webshops
    Implements IClassFixture(Of ServicesFixture), IClassFixture(Of SqlServerFixture)

    Private ReadOnly m_url As String, m_cs As String

    ''' <summary>
    ''' The services URL is set once per test instance, before any shop row is built against it.
    ''' </summary>
    Public Sub New(services As ServicesFixture, sql As SqlServerFixture)
        m_url = services.Url
        m_cs = sql.ConnectionString
        Webshops.PointAtServices(m_url)
    End Sub

    ''' <summary>Opens webshop id maximized on the caller's window with the steps acting on it; answers the screen.</summary>
    Private Function Show(id As Integer, ParamArray steps As Func(Of Form, Boolean)()) As mdlWebshop
        ' The screen is created inside the callback Screens.Run runs, so it is captured here and
        ' returned after the run.
        Dim shop As mdlWebshop = Nothing
        Dim row = Webshops.Store(m_cs, m_url, id)
        Screens.Run(Sub(host)
                        shop = New mdlWebshop()
                        ' When Init fails the dialog is not shown, and the uninitialised screen is
                        ' still returned.
                        If shop.Init(row, True, "12-ABC-3") Then FrmShowUcFunctionKeys.ShowModuleDialog(shop, FormBorderStyle.Sizable, False, FormStartPosition.CenterParent, Enums.WindowSizeMode.Maximized, host, False)
                    End Sub, steps)
        Return shop
    End Function

    <Fact>
    Public Sub J020_1_F11ImportsThePartsPutInTheCart()
        ' The steps run in order: add catalogue items 0 and 1 to the cart, then F11 imports them.
        Dim shop = Show(10, Function(f) Screens.Add(f, 0), Function(f) Screens.Add(f, 1), Function(f) Screens.Key(f, Keys.F11))
        Assert.Equal({"0 242 236 565", "S4 005"}, shop.Artikelen.Select(Function(a) a.Artikelnr))
        ' Importing without ordering leaves no delivery method chosen.
        Assert.Null(shop.Levermethode)
    End Sub

    <Fact>
    Public Sub J020_2_F10OrdersThePartsWithTheChosenDeliveryMethod()
        ' OrderDialog is the last step; it presses F10 again only once the order-lines grid is
        ' shown.
        Dim shop = Show(10, Function(f) Screens.Add(f, 1), Function(f) Screens.Key(f, Keys.F10), AddressOf OrderDialog)
        Assert.True(shop.Artikelen.Single().Bestellen)
        Assert.False(shop.Levermethode.Afhalen)
        ' A fresh session on the same shop finds no articles, so ordering left no cart behind.
        Dim again = Webshop.WebshopSessionFactory.Instance.GetSession(Webshops.Store(m_cs, m_url, 10), "")
        Assert.Empty(again.GetArtikelen(False))
    End Sub

    <Fact>
    Public Sub F11ImportsTheBasketWhoseIdTheCataloguePageHolds()
        Dim shop = Show(2, Function(f) Screens.Add(f, 0), Function(f) Screens.Key(f, Keys.F11))
        Assert.Equal("OC 593/4", shop.Artikelen.Single().Artikelnr)
    End Sub

    ''' <summary>
    ''' Answers False until a form holding gcBestelregels is open; AndAlso keeps F10 from being
    ''' pressed before that.
    ''' </summary>
    Private Shared Function OrderDialog(form As Form) As Boolean
        Return form.Controls.Find("gcBestelregels", True).Any() AndAlso Screens.Key(form, Keys.F10)
    End Function

    <Fact>
    Public Sub IndirectOrderingIsFinishedInTheWebshopAndClosedWithAfronden()
        Dim message As String = Nothing
        ' Answer captures the text of the message box, and F12 then closes the screen.
        Dim shop = Show(12, Function(f) Screens.Add(f, 0), Function(f) Screens.Key(f, Keys.F10), AddressOf OrderDialog,
                        Function(f) Screens.Answer(f, message), Function(f) Screens.Key(f, Keys.F12))
        Assert.Contains("Rond nu de bestelling af in de webshop", message)
        Assert.Equal("OC 593/4", shop.Artikelen.Single().Artikelnr)
    End Sub

    <Fact>
    Public Sub DirectOrderingIsOfferedOnlyWhenTheCallerAllowsIt()
        Dim row = Webshops.Store(m_cs, m_url, 10)
        Using shop As New mdlWebshop
            ' On the same row, only Init's second argument decides AllowDirectBestellen.
            Assert.True(shop.Init(row, False, "") AndAlso Not shop.AllowDirectBestellen)
            Assert.True(shop.Init(row, True, "") AndAlso shop.AllowDirectBestellen)
        End Using
    End Sub

    <Fact>
    Public Sub AShopWithoutDriverIsNotOpened()
        Dim row = Webshops.Store(m_cs, m_url, 10)
        ' With wsv_Type changed to 5, Init finds no catalogue implementation, shows a message and
        ' answers False.
        row.wsv_Type = 5
        Dim message As String = Nothing, opened = True
        Screens.Run(Sub(host)
                        Using shop As New mdlWebshop
                            ' Init runs inside Screens.Run, so the message it shows can be
                            ' answered by the step.
                            opened = shop.Init(row, True, "")
                        End Using
                    End Sub, Function(f) Screens.Answer(f, message))
        Assert.False(opened)
        Assert.Equal("Geen geschikte catalogusimplementatie gevonden.", message)
    End Sub

End Class
