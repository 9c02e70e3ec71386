' Talks to a webshop through form-encoded POSTs to _webshopUrl that return small XML documents.
' GetShopUri first fetches a session hash with the stored credentials, stores it in SessionID and
' builds a browser login URL carrying it, so it has to run before the cart calls that send that
' hash. GetArtikelen reads the cart and can empty it in the same request. OrderArtikelen empties
' the cart, adds the articles one at a time and places the order, stopping at the first rejected
' article.
Imports System.Xml.XPath
Imports System.IO
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.EasyCore

Namespace Webshop
Public Class LorlavoWebshopSession
    Inherits AbstractWebshopSession

    Public Sub New(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal kenteken As String)
        MyBase.New(webshopGegevens, kenteken)
        ' ServicePointManager.SecurityProtocol is process-wide, so constructing this session sets
        ' TLS 1.0 to 1.2 for every later HTTP connection in the process.
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12 _
                                                   Or Net.SecurityProtocolType.Tls11 _
                                                   Or Net.SecurityProtocolType.Tls
    End Sub

    Public Overrides Function GetShopUri() As Uri
        'Bouw de uri op.
        Dim url As String = WebshopGegevens.wsv_URL
        If url.ToLower.Contains("https://") Then
            url = "https://www.lorlavo.nl/"
        Else
            url = "http://www.lorlavo.nl/"
        End If

        'Haal een sessie ID op.
        SessionID = GetHash()

        'Login (en eventueel het opgegeven kenteken wordt gezocht).
        If Not String.IsNullOrEmpty(_kenteken) Then
            ' The hash links the browser login to the server-side cart that getCart later reads;
            ' if GetHash returned Nothing, VB string concatenation leaves the hash parameter
            ' empty.
            url += "index.php?mact=kosLogin,cntnt01,doLogin,0&cntnt01returnid=15&hash=" + SessionID + "&kenteken=" + _kenteken
        Else
            url += "index.php?mact=kosLogin,cntnt01,doLogin,0&cntnt01returnid=15&hash=" + SessionID
        End If

        Return New Uri(url)
    End Function

    ''' <summary>
    ''' Posts getUserHash with URL-escaped credentials, where a null value is sent as empty, and
    ''' returns the text of the first /getUserHash/hash element. It returns Nothing when that
    ''' element is absent; network and XML errors propagate to the caller.
    ''' </summary>
    Private Function GetHash() As String
        'Haal een webshopsessie-id op.
        Dim postdata As [String] = String.Format("action=getUserHash&username={0}&password={1}", _
                                                  Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))
        Dim request As Net.WebRequest = Net.WebRequest.Create(_webshopUrl)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(byteArray, 0, byteArray.Length)
        End Using
        Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            Dim xmldoc As New XPathDocument(reader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/getUserHash/hash")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value
            End If
        End Using
        'geen session-hash gevonden
        Return Nothing
    End Function

    ''' <summary>
    ''' The emptycart flag makes the server empty the cart in the same request that returns its
    ''' contents, so no separate clear call is needed.
    ''' </summary>
    Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Types.Artikel)
        Dim artikelen As New List(Of Types.Artikel)
        'Haal de cart-inhoud op.
        Dim postdata As [String]
        If ClearCart Then
            postdata = String.Format("action=getCart&hash={0}&emptycart=true", SessionID)
        Else
            postdata = String.Format("action=getCart&hash={0}&emptycart=false", SessionID)
        End If
        Dim request As Net.WebRequest = Net.WebRequest.Create(_webshopUrl)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(byteArray, 0, byteArray.Length)
        End Using
        Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            Dim xmldoc As New XPathDocument(reader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/getCart/items/item")
            ' Each item element becomes one Artikel. Children are matched by local name, unknown
            ' children are ignored, and missing ones leave the Artikel defaults.
            While nodeIter.MoveNext()
                Dim artikel As New Types.Artikel
                Dim subNodeIter As XPathNodeIterator = nodeIter.Current.SelectChildren(XPathNodeType.Element)
                While subNodeIter.MoveNext()
                    If subNodeIter.Current.LocalName.Equals("mgartikelnummer") Then
                        artikel.Artikelnr = subNodeIter.Current.Value
                    End If
                    If subNodeIter.Current.LocalName.Equals("mgartikelgroep") Then
                        ' Non-numeric group values fall back to 0; for example "12" gives 12 and
                        ' "" gives 0.
                        If subNodeIter.Current.Value IsNot Nothing AndAlso IsNumeric(subNodeIter.Current.Value) Then
                            artikel.Artikelgroep = Integer.Parse(subNodeIter.Current.Value)
                        Else
                            artikel.Artikelgroep = 0
                        End If
                    End If
                    If subNodeIter.Current.LocalName.Equals("omschrijving") Then
                        artikel.Omschrijving = subNodeIter.Current.Value
                    End If
                    If subNodeIter.Current.LocalName.Equals("aantal") Then
                        artikel.Aantal = EigenValDec(subNodeIter.Current.Value)
                    End If
                    If subNodeIter.Current.LocalName.Equals("bruto") Then
                        artikel.Brutoprijs = EigenValDec(subNodeIter.Current.Value)
                    End If
                    If subNodeIter.Current.LocalName.Equals("netto") Then
                        artikel.Nettoprijs = EigenValDec(subNodeIter.Current.Value)
                    End If
                End While
                artikelen.Add(artikel)
            End While
        End Using
        Return artikelen
    End Function

    ''' <summary>
    ''' Relies on the emptycart=true request and discards the articles it returns.
    ''' </summary>
    Private Sub ClearBasket()
        GetArtikelen(True)
    End Sub

    ''' <summary>
    ''' Adds one article. Spaces in the article number become underscores before escaping, so "AB
    ''' 12" is sent as AB_12, and group and quantity are sent in their default string form. It
    ''' returns True only when an accepted child reads exactly "true"; if there are several, the
    ''' last one decides.
    ''' </summary>
    Private Function AddArtikel(ByVal artikel As Types.Artikel) As Boolean
        'Voeg het artikel toe aan de cart.
        Dim postdata As [String] = String.Format("action=addArticleToCart&hash={0}&mgartikelgroep={1}&mgartikelnummer={2}&aantal={3}", _
                                                  SessionID, _
                                                  artikel.Artikelgroep, _
                                                  Uri.EscapeDataString(artikel.Artikelnr.Replace(" ", "_")), _
                                                  artikel.Aantal)
        Dim request As Net.WebRequest = Net.WebRequest.Create(_webshopUrl)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(byteArray, 0, byteArray.Length)
        End Using
        Dim accepted As Boolean = False
        Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            Dim stringData As String = reader.ReadToEnd()
            Using stringReader As New StringReader(stringData)
                Dim xmldoc As New XPathDocument(stringReader)
                Dim nav As XPathNavigator = xmldoc.CreateNavigator
                Dim nodeIter As XPathNodeIterator = nav.Select("/addArticleToCart")
                While nodeIter.MoveNext
                    Dim childNodeIter As XPathNodeIterator = nodeIter.Current.SelectChildren(XPathNodeType.Element)
                    While childNodeIter.MoveNext
                        If childNodeIter.Current.LocalName.Equals("accepted") Then
                            accepted = (childNodeIter.Current.Value = "true")
                        End If
                    End While
                End While
            End Using
        End Using
        Return accepted
    End Function

    ''' <summary>
    ''' Places the order. referentie is sent as opdrachtnummer and opmerking as opmerking, both with
    ''' spaces turned into underscores. OK is true only when orderverwerkt equals "true", and
    ''' orderid, when present, becomes the order number.
    ''' </summary>
    Private Function ProcessBasket(ByVal referentie As String, ByVal opmerking As String) As WebshopOrderResponse
        'order plaatsen
        Dim ordernummer As String = referentie
        Dim postdata As [String] = String.Format("action=processBasket&hash={0}&opdrachtnummer={1}&opmerking={2}", _
                                                  SessionID, _
                                                  ordernummer.Replace(" ", "_"), _
                                                  opmerking.Replace(" ", "_"))
        Dim request As Net.WebRequest = Net.WebRequest.Create(_webshopUrl)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postdata)
        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(byteArray, 0, byteArray.Length)
        End Using
        Dim ok As Boolean = False
        Dim ask As String = Nothing
        Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            Dim stringData As String = reader.ReadToEnd()
            Using stringReader As New StringReader(stringData)
                Dim xmldoc As New XPathDocument(stringReader)
                Dim nav As XPathNavigator = xmldoc.CreateNavigator
                Dim nodeIter As XPathNodeIterator = nav.Select("/processBasket")
                While nodeIter.MoveNext
                    Dim childNodeIter As XPathNodeIterator = nodeIter.Current.SelectChildren(XPathNodeType.Element)
                    While childNodeIter.MoveNext
                        If childNodeIter.Current.LocalName.Equals("orderverwerkt") Then
                            ok = (childNodeIter.Current.Value = "true")
                        End If
                        If childNodeIter.Current.LocalName.Equals("orderid") Then
                            ask = childNodeIter.Current.Value
                        End If
                    End While
                End While
            End Using
        End Using
        Return New WebshopOrderResponse(ok, ask)
    End Function

    ''' <summary>
    ''' The caller's opmerking is passed to ProcessBasket as the order reference, and an empty
    ''' string as the remark.
    ''' </summary>
    Public Overrides Function OrderArtikelen(ByVal artikelen As List(Of Types.Artikel), ByVal opmerking As String, levermethode As Types.Levermethode) As WebshopOrderResponse
        'Maak eerst de basket leeg.
        ClearBasket()

        'Zet de artikelen in de basket.
        Dim result As Boolean = True
        ' Articles are added in list order. The first rejection returns a failed response without
        ' an order number, and the articles already added stay in the cart.
        For Each artikel In artikelen
            result = AddArtikel(artikel)
            If Not result Then
                Return New WebshopOrderResponse(False, Nothing)
            End If
        Next

        'Voer de basket uit (de bestelling).
        Return ProcessBasket(opmerking, "")
    End Function

    ''' <summary>
    ''' Fixed answers that do not depend on configuration: False here and True for
    ''' KanInDirectBestellen.
    ''' </summary>
    Public Overrides Function KanDirectBestellen() As Boolean
        Return False
    End Function

    Public Overrides Function KanInDirectBestellen() As Boolean
        Return True
    End Function

End Class
End Namespace
