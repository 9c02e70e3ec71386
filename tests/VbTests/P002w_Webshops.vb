' Tests of part 002's webshop sessions (J002-1) against the webshop stand-ins and WebshopVastGeg on the SQL Server stand-in.
Imports System.Data.SqlClient
Imports System.Net
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Webshop
Imports Xunit

''' <summary>
''' xUnit builds a new instance of this class for each test, so the constructor runs before every
''' test and each test starts with the service endpoints set again.
''' </summary>
Public Class P002w_Webshops
    Implements IClassFixture(Of ServicesFixture), IClassFixture(Of SqlServerFixture)

    ''' <summary>
    ''' These hold the base address of the services fixture and the connection string of the SQL
    ''' fixture; every stored row and every expected URI is built from them.
    ''' </summary>
    Private ReadOnly m_url As String, m_cs As String

    Public Sub New(services As ServicesFixture, sql As SqlServerFixture)
        m_url = services.Url
        m_cs = sql.ConnectionString
        ' The endpoints are set before any session is created, because sessions built from
        ' DboWebshopVastGegRow go through these service settings.
        Webshops.PointAtServices(m_url)
    End Sub

    ''' <summary>
    ''' Each call runs Store first, which deletes and reinserts the row for id. Asking for a session
    ''' a second time therefore also resets that shop's stored settings. The plate "12-ABC-3" is
    ''' passed to every session.
    ''' </summary>
    Private Function Session(id As Integer) As IWebshopSession
        Return WebshopSessionFactory.Instance.GetSession(Webshops.Store(m_cs, m_url, id), Nothing, "12-ABC-3")
    End Function

    <Fact>
    Public Sub J002_1_ConfiguredShopIsOpenedFilledReadAndOrdered()
        Dim row = Webshops.Store(m_cs, m_url, 10)
        Assert.Equal({"Mijn Grossier", "garage"}, {row.wsv_Omschrijving, row.wsv_Gebruikersnaam})
        Dim s = WebshopSessionFactory.Instance.GetSession(row, Nothing, "12-ABC-3")
        ' The cart is read once before AddFirst, and that result is thrown away; only the read
        ' after the click is checked.
        s.GetArtikelen(True)
        Webshops.AddFirst(s)
        Dim artikelen = s.GetArtikelen(False)
        Assert.Equal("0 242 236 565", artikelen.Single().Artikelnr)
        ' The cart is ordered with the first delivery method. The last assertion then expects the
        ' shop's cart to be empty after the order.
        Dim response = s.OrderArtikelen(artikelen, "J002-1", s.GetLevermethoden().First())
        Assert.True(response.OK)
        ' The order number must be exactly five digits starting with 130, for example 13042.
        Assert.Matches("^130\d\d$", response.Ordernummer)
        Assert.Empty(s.GetArtikelen(False))
    End Sub

    ''' <summary>
    ''' Each row gives a shop id, the article to look for, and its expected gross and net prices as
    ''' two-decimal strings. For id 11 the net price is expected to be 0.00.
    ''' </summary>
    <Theory>
    <InlineData(2, "OC 593/4", "12.95", "9.07")>
    <InlineData(6, "09.A728.11", "58.50", "40.95")>
    <InlineData(3, "13.0460-7184.2", "39.95", "27.97")>
    <InlineData(11, "7700500155", "14.20", "0.00")>
    <InlineData(7, "W 712/95", "10.25", "7.18")>
    <InlineData(17, "F 026 407 006", "9.50", "6.65")>
    <InlineData(14, "1 457 429 192", "19.90", "13.93")>
    <InlineData(13, "MC-OC593", "12.50", "8.75")>
    <InlineData(16, "8GH 007 157-121", "7.95", "5.57")>
    <InlineData(12, "OC 593/4", "12.95", "8.42")>
    Public Sub EachDriverReadsTheCartItsShopPageFilled(id As Integer, artikelnr As String, bruto As String, netto As String)
        Dim s = Session(id)
        Webshops.AddFirst(s)
        ' First throws if the article number is not in the cart, so a missing line fails the test
        ' here rather than at the price check.
        Dim a = s.GetArtikelen(True).First(Function(x) x.Artikelnr = artikelnr)
        ' Both prices are formatted with "0.00" in the invariant culture, so 9.07 compares the
        ' same on any machine culture.
        Assert.Equal({bruto, netto}, {a.Brutoprijs.ToString("0.00", Globalization.CultureInfo.InvariantCulture), a.Nettoprijs.ToString("0.00", Globalization.CultureInfo.InvariantCulture)})
    End Sub

    <Theory>
    <InlineData(17, "^170\d\d$")>
    <InlineData(14, Nothing)>
    <InlineData(13, Nothing)>
    Public Sub DirectOrderingDriversOrderWhatWasRead(id As Integer, ordernummer As String)
        Dim s = Session(id)
        Webshops.AddFirst(s)
        Dim artikelen = s.GetArtikelen(False)
        Dim response = s.OrderArtikelen(artikelen, "J002-1", s.GetLevermethoden().First())
        ' KanDirectBestellen is checked after the order, in the same assertion as the result.
        Assert.True(s.KanDirectBestellen() AndAlso response.OK)
        If ordernummer Is Nothing Then Assert.Null(response.Ordernummer) Else Assert.Matches(ordernummer, response.Ordernummer)
    End Sub

    <Fact>
    Public Sub DeliveryMethodsComeFromTheShopOrTheCalendar()
        ' Shop 14 must offer four methods, and Single requires exactly one of them to be a
        ' pick-up; zero or two pick-ups would throw.
        Dim gamo = Session(14).GetLevermethoden()
        Assert.Equal(4, gamo.Count)
        Assert.Equal("Filiaal Breda", gamo.Single(Function(m) m.Afhalen).Locatie)
        Dim vrooam = Session(17).GetLevermethoden()
        Assert.Equal("", vrooam(0).WebshobOrderMethode)
        ' After the first entry, every method's order code must equal its own delivery date
        ' written as ddMMyyyy.
        Assert.All(vrooam.Skip(1), Sub(m) Assert.Equal(m.LeverdatumTijd.ToString("ddMMyyyy"), m.WebshobOrderMethode))
        Assert.DoesNotContain(vrooam, Function(m) m.LeverdatumTijd.DayOfWeek = DayOfWeek.Saturday OrElse m.LeverdatumTijd.DayOfWeek = DayOfWeek.Sunday)
    End Sub

    <Fact>
    Public Sub AldocLogsInWithCustomerAndUserAndFindsItsCartBesideTheShop()
        Dim s = Session(3)
        ' The form body combines the stored customer number, user name and password of row 3 with
        ' the plate passed by Session.
        Assert.Equal("login=4711•garage&password=aldoc1&Kent=12-ABC-3", s.GetLoginParameters())
        Assert.Equal(m_url & "/aldoc/login.srf", s.GetLoginUri().ToString())
        Assert.Equal(m_url & "/aldoc/cart/fetch.alx", s.GetCartUri().ToString())
        ' Shop 3 supports indirect ordering but not direct ordering.
        Assert.True(s.KanInDirectBestellen() AndAlso Not s.KanDirectBestellen())
    End Sub

    <Fact>
    Public Sub UnknownShopsAndBranchesGiveNothing()
        Dim row = Webshops.Store(m_cs, m_url, 10)
        ' Type 5 has no Rows entry, and it is changed only on the in-memory row, not in the table;
        ' the two-argument GetSession must return Nothing for it.
        row.wsv_Type = 5
        Assert.Null(WebshopSessionFactory.Instance.GetSession(row, "12-ABC-3"))
        ' Store always writes branch 0, so looking up branch 1 finds no row.
        Assert.Null(DboWebshopVastGegRow.GetWebshopById(m_cs, 1, 10))
    End Sub

End Class

''' <summary>The garage's webshops in WebshopVastGeg (id = wsv_Type) pointing at the stand-ins, and a user's first click in a shop.</summary>
Friend Module Webshops

    ''' <summary>
    ''' The key is both the WebshopID and the Type. The values are, in order: description, customer
    ''' number, user name, password, URL path and second URL path; an empty second path stays empty.
    ''' </summary>
    Private ReadOnly Rows As New Dictionary(Of Integer, String()) From {
        {2, {"Hbase Online", "", "garage", "tp2024", "/tradeportal/", ""}}, {6, {"IWO", "", "garage", "tp2024", "/tradeportal/", ""}},
        {10, {"Mijn Grossier", "", "garage", "tp2024", "/mgv3/", ""}}, {3, {"Aldoc", "4711", "garage", "aldoc1", "/aldoc/", ""}},
        {11, {"Parts Cat", "BWH1", "garage", "pc2024", "/partscat/", "/partscat/cart.xml"}}, {7, {"Lorlavo", "", "garage", "lorlavo1", "/lorlavo/", ""}},
        {17, {"Vrooam", "", "garage", "vrooam1", "/vrooam/", ""}}, {14, {"Gamo", "G-1001", "garage", "gamo1", "/gamo/", ""}},
        {13, {"Cartal Rijsbergen", "", "garage", "cartal1", "/rijsbergen", ""}}, {16, {"WMCat", "", "WM4711", "wm2024", "/wmcat/loginh.aspx", "/wmcat/ootrans.aspx"}},
        {12, {"GHS", "ghs-demo-key", "garage", "welkom01", "/ghs/shop", "/ghs/shop/web"}}}

    Public Sub PointAtServices(url As String)
        Screens.PointAt(GetType(DboWebshopVastGegRow), "EasyWork_Core_wsCatalogInterface_CatalogInterface", url & "/tradeportal/interface/cataloginterface.asmx")
        Screens.PointAt(GetType(DboWebshopVastGegRow), "EasyWork_Core_wsUserInterface_UserInterface", url & "/tradeportal/interface/userinterface.asmx")
    End Sub

    ''' <summary>Stores webshop id (branch 0) and reads it back as the callers do.</summary>
    Public Function Store(cs As String, url As String, id As Integer) As DboWebshopVastGegRow
        ' An id missing from Rows throws KeyNotFoundException.
        Dim r = Rows(id)
        ' The delete and the insert run in one batch, so storing the same id twice leaves one row.
        ' The row is always active and in branch 0, with wsv_Type equal to the id.
        Using c As New SqlConnection(cs), cmd As New SqlCommand("DELETE FROM WebshopVastGeg WHERE wsv_WebshopID = @id; INSERT INTO WebshopVastGeg (wsv_Filiaalnr, wsv_WebshopID, wsv_Omschrijving, wsv_Type, wsv_Actief, " &
                                                               "wsv_Klantnr, wsv_Gebruikersnaam, wsv_Wachtwoord, wsv_URL, wsv_URL2) VALUES (0, @id, @oms, @id, 1, @klant, @user, @pwd, @url, @url2)", c)
            c.Open()
            cmd.Parameters.AddWithValue("@id", id)
            ' Paths are appended to the base URL. For id 11, wsv_URL becomes url & "/partscat/"
            ' and wsv_URL2 becomes url & "/partscat/cart.xml".
            For Each p In {("@oms", r(0)), ("@klant", r(1)), ("@user", r(2)), ("@pwd", r(3)), ("@url", url & r(4)), ("@url2", If(r(5) = "", "", url & r(5)))}
                cmd.Parameters.AddWithValue(p.Item1, p.Item2)
            Next
            cmd.ExecuteNonQuery()
        End Using
        ' The row is read back through the same lookup that callers use, so the test sees the
        ' stored row as they would.
        Return DboWebshopVastGegRow.GetWebshopById(cs, 0, id)
    End Function

    ''' <summary>Opens the shop as mdlWebshop does (POST login or the shop address) and follows the page's first add link.</summary>
    Public Sub AddFirst(s As IWebshopSession)
        Dim shop = s.GetShopUri(), login = s.GetLoginUri()
        Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Dim page As String
            ' When a session has a login URI, the login is posted as a form-encoded body, and the
            ' page returned by that post is the one searched for the add link.
            If login IsNot Nothing Then
                wc.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                page = wc.UploadString(login, s.GetLoginParameters())
            ElseIf shop.IsLoopback Then
                ' For sessions whose element id is "_UID_", the session id is taken from the shop
                ' URI's ubid query parameter before the page is fetched.
                If s.GetSessionElementId() = "_UID_" Then s.SessionID = Web.HttpUtility.ParseQueryString(shop.Query)("ubid")
                page = wc.DownloadString(shop)
            Else
                ' Lorlavo's shop host is fixed in the driver; the stand-in's page of the same session takes its place.
                shop = New Uri(New Uri(s.WebshopGegevens.wsv_URL), "/webshop/lorlavo?cart=" & s.SessionID)
                page = wc.DownloadString(shop)
            End If
            ' This takes the first href containing "add?". If there is none, the match is empty
            ' and the next request simply fetches the base page again.
            Dim link = Text.RegularExpressions.Regex.Match(page, "href=""([^""]*add\?[^""]*)""").Groups(1).Value
            ' The link is HTML-decoded (&amp; becomes &) and resolved against the login URI when
            ' there is one, otherwise against the shop URI.
            wc.DownloadString(New Uri(If(login, shop), WebUtility.HtmlDecode(link)))
        End Using
    End Sub

End Module
