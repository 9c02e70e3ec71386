' Jobs of part 002's webshop sessions (J002-1), and the WebshopVastGeg rows that the webshop jobs of 020 and 026 open.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Text.RegularExpressions
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyWork.Core.Webshop

Partial Public Class HostJobs

    ''' <summary>The garage's webshops (wsv_WebshopID = wsv_Type), pointing at the stand-ins: id, description, customer, user, password, URL, URL2.</summary>
    Friend Shared Function Webshops(services As String) As Dictionary(Of Integer, String())
        Dim tls = "http://" & New Uri(services).Host & ":15443"
        Return New Dictionary(Of Integer, String()) From {
            {2, {"Hbase Online", "", "garage", "tp2024", services & "/tradeportal/", ""}},
            {6, {"IWO", "", "garage", "tp2024", services & "/tradeportal/", ""}},
            {10, {"Mijn Grossier", "", "garage", "tp2024", services & "/mgv3/", ""}},
            {3, {"Aldoc", "4711", "garage", "aldoc1", services & "/aldoc/", ""}},
            {11, {"Parts Cat BWH", "BWH1", "garage", "pc2024", services & "/partscat/", services & "/partscat/cart.xml"}},
            {7, {"Lorlavo", "", "garage", "lorlavo1", services & "/lorlavo/", ""}},
            {17, {"Vrooam", "", "garage", "vrooam1", services & "/vrooam/", ""}},
            {14, {"Gamo", "G-1001", "garage", "gamo1", services & "/gamo/", ""}},
            {13, {"Cartal Rijsbergen", "", "garage", "cartal1", services & "/rijsbergen", ""}},
            {15, {"Grossier.nu", "GN-SEC-1", "garage", "gn2024", tls & "/grossiernu/", ""}},
            {16, {"WMCat", "", "WM4711", "wm2024", services & "/wmcat/loginh.aspx", services & "/wmcat/ootrans.aspx"}},
            {12, {"GHS", "ghs-demo-key", "garage", "welkom01", services & "/ghs/shop", services & "/ghs/shop/web"}}}
    End Function

    ''' <summary>Stores the webshop with this id (branch 0) in WebshopVastGeg, as the garage sets it up; False (and says so) for an id not set up here.</summary>
    Friend Shared Function StoreWebshop(conn As String, services As String, id As Integer) As Boolean
        Dim w As String() = Nothing
        If Not Webshops(services).TryGetValue(id, w) Then
            Console.WriteLine("webshop {0} is not set up here (known: {1})", id, String.Join(", ", Webshops(services).Keys))
            Return False
        End If
        Using c As New SqlConnection(conn)
            c.Open()
            Dim cmd As New SqlCommand("DELETE FROM WebshopVastGeg WHERE wsv_Filiaalnr = 0 AND wsv_WebshopID = @id; " &
                "INSERT INTO WebshopVastGeg (wsv_Filiaalnr, wsv_WebshopID, wsv_Omschrijving, wsv_Type, wsv_Actief, wsv_Klantnr, wsv_Gebruikersnaam, wsv_Wachtwoord, wsv_URL, wsv_URL2) " &
                "VALUES (0, @id, @oms, @id, 1, @klant, @user, @pwd, @url, @url2)", c)
            cmd.Parameters.AddWithValue("@id", id)
            For Each p In {"@oms", "@klant", "@user", "@pwd", "@url", "@url2"}.Select(Function(n, i) (n, w(i)))
                cmd.Parameters.AddWithValue(p.Item1, p.Item2)
            Next
            cmd.ExecuteNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>J002-1 [webshopID...]: per configured webshop (all by default): its driver, log in, shop and cart URLs, a part put in the cart
    ''' through the shop page's add link, the cart read, and the order (direct through the driver, or in the webshop).</summary>
    Public Shared Sub J002_1(args As String())
        Dim conn = Setting("EasyWork"), services = Setting("ServicesUrl")
        For Each id In If(args.Length > 0, args.Select(Function(a) CInt(a)), Webshops(services).Keys)
            If Not StoreWebshop(conn, services, id) Then Continue For
            Dim row = DboWebshopVastGegRow.GetWebshopById(conn, 0, id)
            Dim session = WebshopSessionFactory.Instance.GetSession(row, Nothing, "12-ABC-3")
            Console.WriteLine("webshop {0} '{1}' (wsv_Type {2}): {3}", id, row.wsv_Omschrijving, row.wsv_Type, session.GetShopNaam())
            Try
                Dim page = OpenShop(session)
                For Each link In Links(page, "/add?").Take(2)
                    Console.WriteLine("  add link {0}", link.PathAndQuery)
                    Fetch(link)
                Next
                Dim artikelen = session.GetArtikelen(False)
                Console.WriteLine("  cart: {0} lines", artikelen.Count)
                artikelen.ForEach(Sub(a) Console.WriteLine("    " & ArtikelText(a)))
                If session.KanDirectBestellen() Then
                    Dim levermethode = session.GetLevermethoden()?.FirstOrDefault()
                    Dim response = session.OrderArtikelen(artikelen, "J002-1", levermethode)
                    Console.WriteLine("  OrderArtikelen ({0}): OK {1}, order {2}", levermethode?.DisplayText, response.OK, If(response.Ordernummer, "-"))
                ElseIf session.KanInDirectBestellen() AndAlso Links(page, "/bestel?").Any() Then
                    Console.WriteLine("  ordered in the webshop: {0}", Title(Fetch(Links(page, "/bestel?").First())))
                Else
                    Console.WriteLine("  no ordering from here (direct {0}, indirect {1})", session.KanDirectBestellen(), session.KanInDirectBestellen())
                End If
            Catch ex As Exception
                Console.WriteLine("  failed: {0}: {1}", ex.GetBaseException().GetType().Name, ex.GetBaseException().Message)
            End Try
        Next
    End Sub

    ''' <summary>Opens the shop as mdlWebshop does (POST login, GET login or the shop URI) and answers the page, with its address.</summary>
    Private Shared Function OpenShop(session As IWebshopSession) As KeyValuePair(Of Uri, String)
        Dim login = session.GetLoginUri()
        Dim shop = session.GetShopUri()
        Dim uri = If(login, shop)
        Console.WriteLine("  shop {0}", shop)
        If session.GetCartUri() IsNot Nothing Then Console.WriteLine("  cart {0}", session.GetCartUri())
        Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
            If Not uri.IsLoopback Then
                ' The shop's own host (Lorlavo's is fixed in the driver) is not this machine: the stand-in's page of the same session takes its place.
                uri = New Uri(String.Format("{0}/webshop/{1}?cart={2}", Setting("ServicesUrl"), session.WebshopGegevens.wsv_Omschrijving.ToLower(), session.SessionID))
                Console.WriteLine("  (not this machine; the stand-in's page {0})", uri.AbsolutePath)
                Return New KeyValuePair(Of Uri, String)(uri, wc.DownloadString(uri))
            ElseIf login Is Nothing Then
                ' Hbase and IWO give the basket id (ubid) in the catalogue address; the host hands it back as the session id.
                If session.GetSessionElementId() = "_UID_" Then session.SessionID = Web.HttpUtility.ParseQueryString(uri.Query)("ubid")
                Return New KeyValuePair(Of Uri, String)(uri, wc.DownloadString(uri))
            ElseIf session.GetLoginHttpMethod() = "POST" Then
                Console.WriteLine("  POST login {0}", login)
                wc.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                Dim html = wc.UploadString(login, session.GetLoginParameters())
                If session.UseRedirectAfterLogin Then session.SessionID = session.GetSessionIdFromDocument(html)
                Return New KeyValuePair(Of Uri, String)(login, html)
            End If
            uri = New Uri(login.AbsoluteUri & session.GetLoginParameters())
            Return New KeyValuePair(Of Uri, String)(uri, wc.DownloadString(uri))
        End Using
    End Function

    ''' <summary>The links of a page whose address holds part, made absolute.</summary>
    Friend Shared Function Links(page As KeyValuePair(Of Uri, String), part As String) As List(Of Uri)
        Return Regex.Matches(page.Value, "href=""([^""]*)""").Cast(Of Match)().Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).
            Where(Function(h) h.Contains(part)).Select(Function(h) New Uri(page.Key, h)).ToList()
    End Function

    Friend Shared Function Fetch(uri As Uri) As String
        Using wc As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Return wc.DownloadString(uri)
        End Using
    End Function

    Friend Shared Function Title(html As String) As String
        Return Regex.Match(html, "<title>(.*?)</title>").Groups(1).Value
    End Function

    Friend Shared Function ArtikelText(a As Artikel) As String
        Return String.Format("{0} x {1} '{2}' {3} bruto {4:0.00} netto {5:0.00}{6}", a.Aantal, a.Artikelnr, a.Omschrijving, a.Merk, a.Brutoprijs, a.Nettoprijs,
                             If(String.IsNullOrEmpty(a.InternArtikelnrLeverancier), "", " [" & a.InternArtikelnrLeverancier & "]"))
    End Function

End Class
