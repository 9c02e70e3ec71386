Imports System.Web
Imports System.Xml.XPath
Imports Prinevia.EasyCore.Types
Imports Prinevia.Common
Imports Prinevia.Common.Diagnostics
Imports Prinevia.EasyWork.Core.wsCatalogInterface
Imports System.Collections.Generic
Imports System.Net.Http
Imports Prinevia.Common.Extensions
Imports System.Net
Imports System.Text

Namespace Webshop

    ''' <summary>
    ''' Holds one entry of the JSON array that GetWholesalers downloads; the property names must
    ''' match the JSON keys for DeserializeJson to fill them.
    ''' </summary>
    Public Class Wholesaler
        Public Property Name As String
        Public Property NameShort As String
        Public Property SecurityKey As String
        Public Property TestLogin As Testlogin
        Public Property IconUrl As String
    End Class

    ''' <summary>
    ''' Nested object of Wholesaler, filled from the same JSON; it has no behaviour of its own.
    ''' </summary>
    Public Class Testlogin
        Public Property Username As String
        Public Property Password As String
    End Class

End Namespace

Namespace Webshop
    ''' <summary>
    ''' Talks to a JSON REST API: GetShopUri obtains a ticket, and GetArtikelen and OrderArtikelen
    ''' then address the current cart with that ticket plus the security key.
    ''' </summary>
    Public Class GrossierNuWebshopSession
        Inherits AbstractWebshopSession

        ''' <summary>
        ''' Passed as the token query parameter by the Shared GetWholesalers, which needs no session
        ''' or stored shop data.
        ''' </summary>
        Private Const WholesalersToken = "YOUR-WHOLESALERS-TOKEN" ' Generieke token

        ''' <summary>
        ''' Set only by GetShopUri. GetArtikelen and OrderArtikelen read TicketGuid from it, so
        ''' GetShopUri must have run on the same instance first. OrderArtikelen calls it itself.
        ''' </summary>
        Private m_ticketResult As TicketResult
        Private m_userName As String
        Private m_userPassword As String
        ''' <summary>
        ''' Filled from the stored customer-number column and sent as the securitykey query
        ''' parameter on every request.
        ''' </summary>
        Private m_securityKey As String
        Private m_baseUrl As String

        Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String, autoMerkType As String)
            MyBase.New(webshopGegevens, kenteken, autoMerkType)
            m_userName = webshopGegevens.wsv_Gebruikersnaam
            m_userPassword = webshopGegevens.wsv_Wachtwoord
            m_securityKey = webshopGegevens.wsv_Klantnr
            m_baseUrl = _webshopGegevens.wsv_URL?.ToLower
            If Not m_baseUrl.EndsWith("/") Then m_baseUrl &= "/"
            m_baseUrl = m_baseUrl.Replace("http://", "https://")

        End Sub

        Public Overrides Function GetShopNaam() As String
            Return "Grossier.nu webshop"
        End Function

        Public Overrides Function GetShopUri() As Uri
            ' Only the username and password are URL-encoded. The security key is inserted into
            ' the query as stored.
            Dim requestUri As String = String.Format("{0}security/tickets/ticket?securitykey={1}&installerLoginName={2}&installerPassword={3}",
                                                     m_baseUrl, m_securityKey, HttpUtility.UrlEncode(m_userName), HttpUtility.UrlEncode(m_userPassword))
            Using httpClient As New HttpClient()
                ' Blocks on .Result instead of awaiting. A non-success status makes
                ' EnsureSuccessStatusCode throw before any JSON is parsed.
                Using response As HttpResponseMessage = httpClient.GetAsync(requestUri).Result
                    response.EnsureSuccessStatusCode()

                    m_ticketResult = response.Content.ReadAsStringAsync().Result.DeserializeJson(Of TicketResult)()
                End Using
            End Using

            ' The API can return HTTP success with an error flag in MetaData. That case is raised
            ' as an exception whose text is Error, a blank line, Description, a newline and Help.
            If Not m_ticketResult.MetaData Is Nothing AndAlso m_ticketResult.MetaData.IsError Then
                Throw New Exception(String.Format("{0}{1}{2}{3}{4}{5}",
                                                  m_ticketResult.MetaData.Error,
                                                  vbNewLine,
                                                  vbNewLine,
                                                  m_ticketResult.MetaData.Description,
                                                  vbNewLine,
                                                  m_ticketResult.MetaData.Help))
            End If

            ' The licence plate is appended as an extra query parameter joined with "&". The same
            ' plate is also sent per article when ordering.
            If Not String.IsNullOrEmpty(_kenteken) Then
                ' Voeg kenteken toe bij shopuri
                m_ticketResult.ShopUrl &= String.Format("&kenteken={0}", _kenteken)
            End If

            Return New Uri(m_ticketResult.ShopUrl)
        End Function

        ''' <summary>
        ''' Reads the cart identified by the ticket and maps each CartArticle to an Artikel. When
        ''' ClearCart is True, it then empties the cart with a DELETE to the same URL.
        ''' </summary>
        Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As System.Collections.Generic.List(Of EasyCore.Types.Artikel)
            ' m_ticketResult must already be set by GetShopUri, because TicketGuid is read from it
            ' here.
            Dim requestUri As String = String.Format("{0}carts/current?securitykey={1}&ticket={2}",
                                                     m_baseUrl, m_securityKey, m_ticketResult.TicketGuid)
            Using httpClient As New HttpClient()
                Dim cart As Cart
                Using response As HttpResponseMessage = httpClient.GetAsync(requestUri).Result
                    response.EnsureSuccessStatusCode()

                    cart = response.Content.ReadAsStringAsync().Result.DeserializeJson(Of Cart)()
                End Using

                Dim artikelen As New List(Of EasyCore.Types.Artikel)()
                ' Gross price comes from PriceInfo.Retail and net price from PriceInfo.Net. The
                ' quantity is taken over unchanged.
                For Each cartArticle As CartArticle In cart.CartArticles
                    Dim artikel As New EasyCore.Types.Artikel()
                    artikel.Aantal = cartArticle.Amount
                    artikel.Artikelnr = cartArticle.ArticleKeyInfo.ArticleNr
                    artikel.Brutoprijs = cartArticle.PriceInfo.Retail
                    ' A non-empty WsArticleId is used as-is as the supplier's internal article
                    ' number. Otherwise a key is built as group id, brand and article number
                    ' joined by "|". For example, 12, "ABC" and "X1" give "12|ABC|X1", capped to
                    ' 25 characters by MaxLength.
                    If Not String.IsNullOrEmpty(cartArticle.ArticleKeyInfo.WsArticleId) Then
                        ' Nieuwe koppeling op basis van Artikelnr van leverancier
                        artikel.InternArtikelnrLeverancier = cartArticle.ArticleKeyInfo.WsArticleId
                    Else
                        ' Oude koppeling op basis van grossiercode en artikelnummer
                        artikel.InternArtikelnrLeverancier = Global.Prinevia.Common.StringFunctions.MaxLength($"{cartArticle.ArticleKeyInfo.FourceGroupId.ToString}|{cartArticle.ArticleKeyInfo.Brand}|{cartArticle.ArticleKeyInfo.ArticleNr}",
                                                                                       25)
                    End If
                    artikel.Merk = cartArticle.ArticleKeyInfo.Brand
                    artikel.Nettoprijs = cartArticle.PriceInfo.Net
                    artikel.Omschrijving = cartArticle.ArticleDescription
                    artikelen.Add(artikel)
                Next
                ' The DELETE is sent only after every article has been mapped. If reading or
                ' mapping throws, the remote cart is left untouched.
                If ClearCart Then
                    Using deleteResponse As HttpResponseMessage = httpClient.DeleteAsync(requestUri).Result
                        deleteResponse.EnsureSuccessStatusCode()
                    End Using
                End If

                Return artikelen
            End Using
        End Function

        Public Overrides Function KanDirectBestellen() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Requests a fresh ticket and then posts a whole new cart built from the given articles.
        ''' Success is judged by the order number in the returned cart.
        ''' </summary>
        Public Overrides Function OrderArtikelen(artikelen As System.Collections.Generic.List(Of EasyCore.Types.Artikel), opmerking As String, levermethode As EasyCore.Types.Levermethode) As WebshopOrderResponse
            Dim uri = GetShopUri()

            Dim requestUri As String = String.Format("{0}carts/current?securitykey={1}&ticket={2}",
                                         m_baseUrl, m_securityKey, m_ticketResult.TicketGuid)
            Using httpClient = New HttpClient()
                ' Requests the ticket's shop URL once and disposes the response unread before the
                ' cart is posted. The status of this request is not checked.
                Dim x = httpClient.GetAsync(m_ticketResult.ShopUrl).Result
                x.Dispose()

                Dim cart As New Cart()
                cart.Remark = opmerking
                ' WebshobOrderMethode must be one of the codes listed by GetLevermethoden, because
                ' it is sent as the ShippingMethod.
                cart.ShippingMethod = levermethode.WebshobOrderMethode
                For Each artikel In artikelen
                    ' Cart.AddArtikel receives the session's plate and car brand/type together
                    ' with each article.
                    cart.AddArtikel(artikel, _kenteken, _autoMerkType)
                Next
                ' The Accept header is added only after the GET above, so it applies to the POST
                ' alone.
                httpClient.DefaultRequestHeaders.Accept.Add(New Headers.MediaTypeWithQualityHeaderValue("application/json"))
                Using result As HttpResponseMessage = httpClient.PostAsync(requestUri, New StringContent(cart.SerializeJson(), Encoding.UTF8, "application/json")).Result
                    result.EnsureSuccessStatusCode()
                    Dim cart2 = result.Content.ReadAsStringAsync().Result.DeserializeJson(Of Cart)()

                    ' Success means the returned OrderNumber converts to an integer above zero.
                    ' For example, "0" gives False and "1234" gives True. The raw OrderNumber is
                    ' passed on in both cases.
                    Return New WebshopOrderResponse(CInt(cart2.OrderNumber) > 0, cart2.OrderNumber)
                End Using
            End Using

        End Function

        ''' <summary>
        ''' Returns a fixed list rather than asking the API. Each WebshobOrderMethode code is what
        ''' OrderArtikelen sends as ShippingMethod, and only "PickUp" is marked as collection
        ''' (Afhalen True).
        ''' </summary>
        Public Overrides Function GetLevermethoden() As System.Collections.Generic.List(Of EasyCore.Types.Levermethode)
            Return New List(Of Levermethode)({
                                                New Levermethode() With {
                                                    .WebshobOrderMethode = "RouteNext",
                                                    .Omschrijving = "Eerst mogelijke route",
                                                    .Afhalen = False
                                                },
                                                New Levermethode() With {
                                                    .WebshobOrderMethode = "RouteToday",
                                                    .Omschrijving = "Route vandaag",
                                                    .Afhalen = False
                                                },
                                                New Levermethode() With {
                                                    .WebshobOrderMethode = "RouteNextBusinessDay",
                                                    .Omschrijving = "Route volgende werkdag",
                                                    .Afhalen = False
                                                },
                                                New Levermethode() With {
                                                    .WebshobOrderMethode = "PickUp",
                                                    .Omschrijving = "Ik haal deze order af",
                                                    .Afhalen = True
                                                }
                                            })
        End Function

        ''' <summary>
        ''' Shared, so it can be called before any session exists, for example to offer a choice of
        ''' wholesalers. It uses only the fixed token.
        ''' </summary>
        Public Shared Function GetWholesalers() As List(Of Wholesaler)
            Dim requestUri As String = String.Format("https://api.grossier.nu/integrator/wholesalers?token={0}",
                                                     WholesalersToken)
            Dim wholesalers() As Wholesaler
            Using httpClient As New HttpClient()
                Using response As HttpResponseMessage = httpClient.GetAsync(requestUri).Result
                    response.EnsureSuccessStatusCode()

                    wholesalers = response.Content.ReadAsStringAsync().Result.DeserializeJson(Of Wholesaler())()
                End Using
            End Using

            ' A JSON body of null yields Nothing from deserialisation. That case returns an empty
            ' list, so callers never receive Nothing.
            If wholesalers IsNot Nothing Then
                Return wholesalers.ToList
            Else
                Return New List(Of Wholesaler)
            End If
        End Function
    End Class

    ''' <summary>
    ''' Fetches the cart as XML from the cart URL. Login happens through GetLoginUri and
    ''' GetLoginParameters, both built from the stored shop data.
    ''' </summary>
    Public Class PartsCatWebshopSession
        Inherits AbstractWebshopSession

        Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String)
            MyBase.New(webshopGegevens, kenteken)

        End Sub


        ''' <summary>
        ''' Both branches build the same URL and differ only in delete=yes or delete=no. The server
        ''' decides whether to empty the cart while returning it.
        ''' </summary>
        Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As System.Collections.Generic.List(Of EasyCore.Types.Artikel)
            Dim artikelen As New List(Of EasyCore.Types.Artikel)

            Dim uristr As String
            If ClearCart Then
                ' The customer number goes into cat unencoded. Username and password are
                ' URL-encoded, so a space in the name is sent as "+".
                uristr = String.Format("{0}?usr={1}&pwd={2}&cat={3}&delete=yes",
                                        GetCartUri.AbsoluteUri, HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam),
                                        HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord),
                                        _webshopGegevens.wsv_Klantnr)
            Else
                uristr = String.Format("{0}?usr={1}&pwd={2}&cat={3}&delete=no",
                                        GetCartUri.AbsoluteUri, HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam),
                                        HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord),
                                        _webshopGegevens.wsv_Klantnr)
            End If
            ' XPathDocument downloads and parses the XML straight from the URL, so network and
            ' parse errors surface here as exceptions.
            Dim xdoc As New XPathDocument(uristr)
            Dim xnav As XPathNavigator = xdoc.CreateNavigator
            ' Each Art element under /Cart/Items/Item becomes one Artikel. If no element matches,
            ' an empty list is returned.
            Dim xelm As XPathNodeIterator = xnav.Select("/Cart/Items/Item/Art")

            Dim artikel As EasyCore.Types.Artikel
            Do While xelm.MoveNext()
                artikel = New EasyCore.Types.Artikel
                ' Child elements are matched by local name, so namespace prefixes are ignored.
                ' Unknown children are skipped, and a missing child leaves that Artikel property
                ' at its default.
                Dim xelm2 = xelm.Current.SelectChildren(XPathNodeType.Element)
                Do While xelm2.MoveNext()

                    If xelm2.Current.LocalName.Equals("Ref") Then
                        artikel.Artikelnr = xelm2.Current.Value
                    End If
                    If xelm2.Current.LocalName.Equals("Price") Then
                        ' The price is taken as sent, without the division by 100 done in
                        ' AldocWebshopSession. This class never sets Nettoprijs.
                        artikel.Brutoprijs = ConvertFunctions.EigenValDec(xelm2.Current.Value)
                    End If

                    If xelm2.Current.LocalName.Equals("Qty") Then
                        artikel.Aantal = ConvertFunctions.EigenValDec(xelm2.Current.Value)
                    End If

                    If xelm2.Current.LocalName.Equals("Descr") Then
                        artikel.Omschrijving = xelm2.Current.Value
                    End If

                Loop
                artikelen.Add(artikel)
            Loop

            Return artikelen
        End Function

        Public Overrides Function GetShopNaam() As String
            Return "Parts Cat"
        End Function

        Public Overrides Function GetShopUri() As System.Uri
            Return New Uri(_webshopUrl)
        End Function

        Public Overrides Function GetCartUri() As System.Uri
            Return New Uri(_webshopUrl2)
        End Function

        Public Overrides Function GetLoginUri() As System.Uri
            Return New Uri(_webshopUrl)
        End Function

        ''' <summary>
        ''' Placeholders are replaced one by one. The license parameter appears only when a plate is
        ''' set. For example, customer number "7" and user "a b" give "usr=a+b&amp;pwd=…&amp;cat=7".
        ''' </summary>
        Public Overrides Function GetLoginParameters() As String
            Dim p As String = "usr={naam}&pwd={wachtwoord}&cat={cat}"
            If Not String.IsNullOrEmpty(_kenteken) Then
                p = "usr={naam}&pwd={wachtwoord}&cat={cat}&license={kenteken}"
                p = p.Replace("{kenteken}", _kenteken)
            End If

            p = p.Replace("{cat}", _webshopGegevens.wsv_Klantnr)

            p = p.Replace("{naam}", HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam))
            p = p.Replace("{wachtwoord}", HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))

            Return p
        End Function


    End Class

    ''' <summary>
    ''' Same XML cart format as PartsCatWebshopSession, but prices are in hundredths. The login URL
    ''' and parameters depend on GetLoginHttpMethod and may use per-PC credentials.
    ''' </summary>
    Public Class AldocWebshopSession
        Inherits AbstractWebshopSession

        Public Sub New(webshopGegevens As DboWebshopVastGegRow,
                       webshopGegevensPerPC As DboWebshopVastGegPerPCRow,
                       kenteken As String)

            MyBase.New(webshopGegevens, webshopGegevensPerPC, kenteken)
            ' ServicePointManager.SecurityProtocol is process-wide. Constructing this session
            ' changes the allowed TLS versions for every later connection in the process, not just
            ' this shop's.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or
                                                   SecurityProtocolType.Tls11 Or
                                                   SecurityProtocolType.Tls12
        End Sub

        ''' <summary>
        ''' Uses the same URL shape as the other XML session, with cat first. delete=yes or
        ''' delete=no lets the server clear the cart as it returns it.
        ''' </summary>
        Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As System.Collections.Generic.List(Of EasyCore.Types.Artikel)
            Dim artikelen As New List(Of EasyCore.Types.Artikel)

            Dim uristr As String
            If ClearCart Then
                uristr = String.Format("{0}?cat={1}&usr={2}&pwd={3}&delete=yes",
                                       GetCartUri.AbsoluteUri,
                                       _webshopGegevens.wsv_Klantnr,
                                       HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam),
                                       HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))
            Else
                uristr = String.Format("{0}?cat={1}&usr={2}&pwd={3}&delete=no",
                                       GetCartUri.AbsoluteUri,
                                       _webshopGegevens.wsv_Klantnr,
                                       HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam),
                                       HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))
            End If
            Dim xdoc As New XPathDocument(uristr)
            Dim xnav As XPathNavigator = xdoc.CreateNavigator
            Dim xelm As XPathNodeIterator = xnav.Select("/Cart/Items/Item/Art")

            Dim artikel As EasyCore.Types.Artikel
            Do While xelm.MoveNext()
                artikel = New EasyCore.Types.Artikel
                Dim xelm2 = xelm.Current.SelectChildren(XPathNodeType.Element)
                Do While xelm2.MoveNext()

                    If xelm2.Current.LocalName.Equals("Ref") Then
                        artikel.Artikelnr = xelm2.Current.Value
                    End If
                    If xelm2.Current.LocalName.Equals("Price") Then
                        ' Price and Net arrive as whole hundredths. For example, "1250" becomes
                        ' 12.5 after EigenValDec and the division by 100.
                        artikel.Brutoprijs = ConvertFunctions.EigenValDec(xelm2.Current.Value) / 100
                    End If
                    If xelm2.Current.LocalName.Equals("Net") Then
                        artikel.Nettoprijs = ConvertFunctions.EigenValDec(xelm2.Current.Value) / 100
                    End If
                    If xelm2.Current.LocalName.Equals("Qty") Then
                        artikel.Aantal = ConvertFunctions.EigenValDec(xelm2.Current.Value)
                    End If

                    If xelm2.Current.LocalName.Equals("Descr") Then
                        artikel.Omschrijving = xelm2.Current.Value
                    End If

                Loop
                artikelen.Add(artikel)
            Loop

            Return artikelen
        End Function

        Public Overrides Function GetShopNaam() As String
            Return "Aldoc Online"
        End Function

        Public Overrides Function GetShopUri() As System.Uri
            Return New Uri(_webshopUrl)
        End Function

        ''' <summary>
        ''' Without a second URL, the cart address is derived from the shop URL plus
        ''' "cart/fetch.alx". Adding the trailing slash changes _webshopUrl itself, so the change
        ''' persists for later calls.
        ''' </summary>
        Public Overrides Function GetCartUri() As System.Uri
            If String.IsNullOrEmpty(_webshopUrl2) Then
                If Not _webshopUrl.EndsWith("/") Then _webshopUrl &= "/"
                Return New Uri(_webshopUrl & "cart/fetch.alx")
            Else
                Return New Uri(_webshopUrl2)
            End If
        End Function

        ''' <summary>
        ''' "login.srf" is appended only if the shop URL does not already contain it, compared
        ''' case-insensitively. A URL that already points at that page is used as-is.
        ''' </summary>
        Public Overrides Function GetLoginUri() As System.Uri
            Dim uristr = ""
            If Not _webshopUrl.ToLower.Contains("login.srf") Then
                If Not _webshopUrl.EndsWith("/") Then _webshopUrl &= "/"
                uristr = _webshopUrl & "login.srf"
            Else
                uristr = _webshopUrl
            End If

            ' For a GET login, the parameters travel in the query string. GetLoginParameters then
            ' returns Nothing, so they are not sent a second time as a body.
            If GetLoginHttpMethod() = "GET" Then
                uristr = String.Format("{0}?{1}", uristr, MyGetLoginParameters())
            End If
            Return New Uri(uristr)
        End Function

        ''' <summary>
        ''' The per-PC row wins when its customer number is non-empty. Otherwise the shop-wide row
        ''' is used. The ?. also covers a missing per-PC row.
        ''' </summary>
        Private Function MyGetLoginParameters() As String
            Dim url As String = ""
            If Not String.IsNullOrEmpty(_webshopGegevensPerPC?.wsvpc_Klantnr) Then
                ' The customer number and URL-encoded username are joined with "•" into a single
                ' login value. For example, customer 100 and user "user1" give
                ' "login=100•user1&password=…".
                url = String.Format("login={0}•{1}&password={2}",
                                    _webshopGegevensPerPC.wsvpc_Klantnr, HttpUtility.UrlEncode(_webshopGegevensPerPC.wsvpc_Gebruikersnaam),
                                    HttpUtility.UrlEncode(_webshopGegevensPerPC.wsvpc_Wachtwoord))
            Else
                url = String.Format("login={0}•{1}&password={2}",
                                    _webshopGegevens.wsv_Klantnr, HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam),
                                    HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))
            End If

            ' The plate is added as Kent only when set, after the credentials, in both the GET and
            ' POST forms.
            If Not String.IsNullOrEmpty(_kenteken) Then
                url &= String.Format("&Kent={0}", _kenteken)
            End If

            Return url
        End Function

        ''' <summary>
        ''' This is the counterpart to GetLoginUri, so the parameters are sent in exactly one place:
        ''' the URL for GET, the body for any other method.
        ''' </summary>
        Public Overrides Function GetLoginParameters() As String
            If GetLoginHttpMethod() = "GET" Then
                Return Nothing
            Else
                Return MyGetLoginParameters()
            End If
        End Function

        Public Overrides Function KanInDirectBestellen() As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Works entirely through the wsUserInterface service client. Every call passes the fixed app
    ''' id and secret plus the stored username and password, and the browser entry point comes from
    ''' GetShopUri.
    ''' </summary>
    Public Class MGv3WebShopSession
        Inherits AbstractWebshopSession

        ''' <summary>
        ''' This client instance is created per session and reused by every call below.
        ''' </summary>
        Private _ui As New wsUserInterface.UserInterface()
        Private _appId As Integer = 0
        Private _appSecret As String = "YOUR-APP-SECRET"
        Private _catalog As String = "HBASE"

        Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String)
            MyBase.New(webshopGegevens, kenteken)

        End Sub

        ''' <summary>
        ''' Reads the first table of the returned DataSet, using one row per article.
        ''' </summary>
        Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As System.Collections.Generic.List(Of EasyCore.Types.Artikel)
            Dim artikelen As New List(Of EasyCore.Types.Artikel)

            Dim dst As DataSet
            dst = _ui.GetBasket(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord)
            For Each dr As DataRow In dst.Tables(0).Rows
                Dim a As New EasyCore.Types.Artikel
                a.Artikelnr = dr("Artikelnummer")
                a.Omschrijving = dr("Omschrijving")
                a.Aantal = ConvertFunctions.EigenValDec(dr("Aantal"))
                ' PrijsPerStuk fills both the gross and the net price, so the two are always equal
                ' for this shop.
                a.Brutoprijs = ConvertFunctions.EigenValDec(dr("PrijsPerStuk"))
                a.Nettoprijs = ConvertFunctions.EigenValDec(dr("PrijsPerStuk"))
                artikelen.Add(a)
            Next

            ' The basket is cleared only after all rows have been read into the list.
            If ClearCart Then
                _ui.ClearBasket(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord)
            End If

            Return artikelen
        End Function

        Public Overrides Function GetShopNaam() As String
            Return "Mijn Grossier V3"
        End Function

        ''' <summary>
        ''' The query is appended directly to _webshopUrl with no slash handling, so the stored URL
        ''' must end where "?login=" can follow. Username and password are URL-encoded. The plate is
        ''' added as auto when set.
        ''' </summary>
        Public Overrides Function GetShopUri() As System.Uri
            Dim p As String = ""

            p = "?login={username}&password={password}"
            If Not String.IsNullOrEmpty(_kenteken) Then
                p &= "&auto={licenseplate}"
                p = p.Replace("{licenseplate}", _kenteken)
            End If

            p = p.Replace("{username}", HttpUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam))
            p = p.Replace("{password}", HttpUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))

            Return New Uri(_webshopUrl & p)
        End Function

        Public Overrides Function IsCheckoutURL(url As Uri) As Boolean
            ' A page counts as checkout when its URL contains this path in any letter case.
            Return url.ToString.ToLower.Contains("shoppingcart/shoppingcartdisplay")
        End Function

        ''' <summary>
        ''' Builds one Levermethode per offered timestamp. Delivery times come first with Afhalen
        ''' False, then take-away times with Afhalen True. Only LeverdatumTijd and Afhalen are set.
        ''' </summary>
        Public Overrides Function GetLevermethoden() As System.Collections.Generic.List(Of EasyCore.Types.Levermethode)
            Dim l As New List(Of EasyCore.Types.Levermethode)

            Dim timestamps = _ui.GetDeliveryTimes(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord)
            For Each timestamp In timestamps
                Dim lvm As New EasyCore.Types.Levermethode
                lvm.Afhalen = False
                lvm.LeverdatumTijd = timestamp
                l.Add(lvm)
            Next


            timestamps = _ui.GetTakeawayTimes(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord)
            For Each timestamp In timestamps
                Dim lvm As New EasyCore.Types.Levermethode
                lvm.Afhalen = True
                lvm.LeverdatumTijd = timestamp
                l.Add(lvm)
            Next

            Return l
        End Function

        Public Overrides Function KanDirectBestellen() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Clears the remote basket first so that only the given articles are ordered. It then
        ''' imports them one by one and places the order with the chosen time and pick-up flag.
        ''' </summary>
        Public Overrides Function OrderArtikelen(artikelen As System.Collections.Generic.List(Of EasyCore.Types.Artikel), opmerking As String, levermethode As EasyCore.Types.Levermethode) As WebshopOrderResponse

            _ui.ClearBasket(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord)
            For Each artikel In artikelen
                Dim bi As New wsUserInterface.BasketItem With {
                    .ItemGroup = artikel.Artikelgroep,
                    .ItemNumber = artikel.Artikelnr,
                    .Description = artikel.Omschrijving,
                    .ItemCount = artikel.Aantal,
                    .CarLicensePlate = _kenteken,
                    .OrderRowReference = opmerking,
                    .Price = artikel.Brutoprijs,
                    .NetPrice = artikel.Nettoprijs,
                    .Brand = artikel.Merk
                }
                _ui.ImportItemObject(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord, bi)
            Next
            ' Afhalen is sent as 1 for pick-up and 0 for delivery, together with the timestamp
            ' from GetLevermethoden.
            Dim orderidstr = _ui.OrderBasket(_appId, _appSecret, _webshopGegevens.wsv_Gebruikersnaam, _webshopGegevens.wsv_Wachtwoord, IIf(levermethode.Afhalen, 1, 0), levermethode.LeverdatumTijd, opmerking, "")

            ' Only a reply of exactly two parts headed "ORDERID" counts as success. For example,
            ' "ORDERID:5821" returns "5821", while any other text, including one with a second
            ' colon, fails with Nothing.
            Dim s() = orderidstr.Split(":")
            If s.Count = 2 AndAlso s(0) = "ORDERID" Then
                Dim webshopordernummer As String = s(1)
                Return New WebshopOrderResponse(True, webshopordernummer)
            Else
                Return New WebshopOrderResponse(False, Nothing)
            End If

        End Function

    End Class

    ''' <summary>
    ''' Retrieves the basket from the catalogue service by the inherited SessionID instead of by
    ''' username. The shop URL is a catalogue link that the service builds from a
    ''' semicolon-separated option string.
    ''' </summary>
    Public Class HbaseWebShopSession
        Inherits AbstractWebshopSession

        Private _ci As New wsCatalogInterface.CatalogInterface
        Private _appId As Integer = 0
        Private _appSecret As String = "YOUR-APP-SECRET"
        Private _catalog As String = "HBASE"

        Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String)
            MyBase.New(webshopGegevens, kenteken)

        End Sub

        ''' <summary>
        ''' Same DataSet shape as MGv3WebShopSession, but gross and net prices come from separate
        ''' Bruto and Netto columns.
        ''' </summary>
        Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As System.Collections.Generic.List(Of EasyCore.Types.Artikel)
            Dim artikelen As New List(Of EasyCore.Types.Artikel)

            Dim dst As DataSet
            dst = _ci.GetBasket(_appId, _appSecret, SessionID)
            For Each dr As DataRow In dst.Tables(0).Rows
                Dim a As New EasyCore.Types.Artikel
                a.Artikelnr = dr("Artikelnummer")
                a.Omschrijving = dr("Omschrijving")
                a.Aantal = ConvertFunctions.EigenValDec(dr("Aantal"))
                a.Brutoprijs = ConvertFunctions.EigenValDec(dr("Bruto"))
                a.Nettoprijs = ConvertFunctions.EigenValDec(dr("Netto"))
                artikelen.Add(a)
            Next

            If ClearCart Then
                _ci.ClearBasket(_appId, _appSecret, SessionID)
            End If

            Return artikelen
        End Function

        Public Overrides Function GetShopNaam() As String
            Return "Hbase Online"
        End Function

        Public Overrides Function GetShopUri() As System.Uri
            ' Options are "name=value;" pairs. The car option is present only when a plate is set.
            ' _ubid_ stays literal here, and username and password are inserted unencoded.
            Dim loginvars As String = "multipleItems=true;language=nl;returnurl=http://response/?ubid=_ubid_;itemselect=true;articleImagePopup=false;mgusr={username};mgpwd={password};"
            If Not String.IsNullOrEmpty(_kenteken) Then
                loginvars = "multipleItems=true;language=nl;returnurl=http://response/?ubid=_ubid_;itemselect=true;articleImagePopup=false;car={car};mgusr={username};mgpwd={password};"
                loginvars = loginvars.Replace("{car}", _kenteken)
            End If
            loginvars = loginvars.Replace("{username}", _webshopGegevens.wsv_Gebruikersnaam)
            loginvars = loginvars.Replace("{password}", _webshopGegevens.wsv_Wachtwoord)

            ' The password is written to the debug log only as "***".
            DebugWriter.Instance.WriteLine("HbaseWebShopSession.GetShopUri : [{0}] [{1}] [{2}]", _kenteken, _webshopGegevens.wsv_Gebruikersnaam, "***")

            ' The service returns a path that is appended to the shop URL after a trailing slash
            ' is ensured. That slash persists in _webshopUrl.
            Dim url As String = _ci.GetCatalogURL(_appId, _appSecret, _catalog, loginvars)
            If Not _webshopUrl.EndsWith("/") Then _webshopUrl &= "/"
            Return New Uri(_webshopUrl & url)
        End Function

        Public Overrides Function GetSessionElementId() As String
            Return "_UID_"
        End Function
    End Class


End Namespace
