' Talks to a webshop whose API is a set of ?action= requests answering in XML. GetHash logs in
' with getmyhash and stores the returned hash in _Hash. GetCartUri and GetOrderUri fetch it only
' when it is still empty, while GetShopUri fetches a fresh one on every call. GetArtikelen reads
' the basket, and GetLevermethoden turns route times into delivery options. OrderArtikelen builds
' a sendbasket XML document from the articles, the chosen option's raw string and the KlantNaam
' and AutoOmschrijving values, which must be set beforehand to appear in the order.
Imports Prinevia.EasyCore.Types
Imports Prinevia.Common
Imports System.Web
Imports System.Xml.XPath
Imports System.IO
Imports System.Text
Imports System.Net

Namespace Webshop


  Public Class GamoWebshopSession
    Inherits AbstractWebshopSession

    ''' <summary>
    ''' Login hash shared by the cart, order and shop URLs. An empty value means no successful
    ''' GetHash has run yet.
    ''' </summary>
    Private _Hash As String = ""

    ''' <summary>
    ''' Klantnaam voor op de bestelling (facturatie).
    ''' </summary>
    ''' <remarks>Kan ook een referentie-string zijn.</remarks>
    Private _KlantNaam As String = ""

    ''' <summary>
    ''' Auto-omschrijving voor op de bestelling (facturatie).
    ''' </summary>
    Private _AutoOmschrijving As String = ""

    Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String)
      MyBase.New(webshopGegevens, kenteken)
    End Sub

    Public Overrides Function GetArtikelen(Optional ByVal ClearCart As Boolean = True) As System.Collections.Generic.List(Of Artikel)
      Dim artikelen As New List(Of Artikel)

      ' XPathDocument downloads and parses the URL directly, so network and XML errors propagate
      ' to the caller. GetCartUri may log in first.
      Dim xDoc As New XPathDocument(GetCartUri.AbsoluteUri)
      Dim xNav As XPathNavigator = xDoc.CreateNavigator

      Dim xIterArtikel As XPathNodeIterator = xNav.Select("/getMyBasket/Basket/artikelen/artikel")

      While xIterArtikel.MoveNext()
        Dim nieuwArtikel As New Artikel

        ' Child elements are matched by local name. Unknown elements are ignored, and absent ones
        ' leave the Artikel property at its default.
        Dim xIterChilds As XPathNodeIterator = xIterArtikel.Current.SelectChildren(XPathNodeType.Element)
        While xIterChilds.MoveNext()
          If xIterChilds.Current.LocalName.Equals("code") Then
            nieuwArtikel.InternArtikelnrLeverancier = xIterChilds.Current.Value
          ElseIf xIterChilds.Current.LocalName.Equals("artikelnr") Then
            nieuwArtikel.Artikelnr = xIterChilds.Current.Value
          ElseIf xIterChilds.Current.LocalName.Equals("merk") Then
            nieuwArtikel.Merk = xIterChilds.Current.Value
          ElseIf xIterChilds.Current.LocalName.Equals("omschrijving") Then
            nieuwArtikel.Omschrijving = xIterChilds.Current.Value
          ElseIf xIterChilds.Current.LocalName.Equals("aantal") Then
            nieuwArtikel.Aantal = ConvertFunctions.EigenValDec(xIterChilds.Current.Value)
          ElseIf xIterChilds.Current.LocalName.Equals("bruto") Then
            nieuwArtikel.Brutoprijs = ConvertFunctions.EigenValDec(xIterChilds.Current.Value)
          ElseIf xIterChilds.Current.LocalName.Equals("netto") Then
            nieuwArtikel.Nettoprijs = ConvertFunctions.EigenValDec(xIterChilds.Current.Value)
          End If
        End While

        ' Each artikel node yields one Artikel, even when none of its children matched.
        artikelen.Add(nieuwArtikel)
      End While

      Return artikelen
    End Function

    Public Overrides Function GetLevermethoden() As System.Collections.Generic.List(Of Levermethode)
      Dim levermethoden As New List(Of Levermethode)

      Dim xDoc As New XPathDocument(GetDeliveryMethodUri.AbsoluteUri)
      Dim xNav As XPathNavigator = xDoc.CreateNavigator

      ' Each dateTime element is a candidate option and is read as raw text.
      Dim xIterArtikel As XPathNodeIterator = xNav.Select("/GetDeliveryTimesResponse/dateTime")

      While xIterArtikel.MoveNext()
        Dim methode As Levermethode = Nothing

        Dim datumstring As String = xIterArtikel.Current.Value

        If Not String.IsNullOrEmpty(datumstring) Then
          ' A string IsDate accepts under the current culture becomes a delivery at that time. Any
          ' other string longer than 8 characters becomes a pickup whose Locatie is everything
          ' from index 8, so an 11-character value keeps its last 3 characters. Shorter non-date
          ' strings are dropped. WebshobOrderMethode keeps the raw string, which OrderArtikelen
          ' sends back as routedatum.
          If IsDate(datumstring) Then
            methode = New Levermethode
            methode.Afhalen = False
            methode.LeverdatumTijd = CDate(datumstring)
            methode.WebshobOrderMethode = datumstring
          ElseIf datumstring.Length > 8 Then
            methode = New Levermethode
            methode.Afhalen = True
            methode.Locatie = datumstring.Substring(8)
            methode.WebshobOrderMethode = datumstring
          End If

        End If

        If methode IsNot Nothing Then
          levermethoden.Add(methode)
        End If

      End While

      Return levermethoden
    End Function

    ''' <summary>
    ''' Sent as the van element of the order.
    ''' </summary>
    Public Property KlantNaam() As String
      Get
        Return _KlantNaam
      End Get
      Set(ByVal value As String)
        _KlantNaam = value
      End Set
    End Property

    ''' <summary>
    ''' Sent as the auto element of the order.
    ''' </summary>
    Public Property AutoOmschrijving() As String
      Get
        Return _AutoOmschrijving
      End Get
      Set(ByVal value As String)
        _AutoOmschrijving = value
      End Set
    End Property

    ''' <summary>
    ''' Returns True; this class overrides OrderArtikelen to post the basket itself.
    ''' </summary>
    Public Overrides Function KanDirectBestellen() As Boolean
      Return True
    End Function

    Public Overrides Function OrderArtikelen(artikelen As System.Collections.Generic.List(Of Artikel), opmerking As String, levermethode As Levermethode) As WebshopOrderResponse

      ' Stays -1 unless the server answers HTTP 200.
      Dim rslt As Integer = -1 ' We gaan uit van een fout.
      Dim artikeldata As String = ""
      Dim LevermethodeString = ""

      ' Without a chosen method, routedatum is sent empty.
      If levermethode IsNot Nothing Then
        LevermethodeString = levermethode.WebshobOrderMethode
      End If

      For Each art As Artikel In artikelen
        ' Text fields pass through XmlWaarde. Aantal and Brutoprijs are formatted with the current
        ' culture, so 12.5 gives "12.50", or "12,50" under a comma culture.
        Dim data As String = String.Format("<artikel>
                                                    <code>{0}</code>
                                                    <artikelnr>{1}</artikelnr>
                                                    <soortproduct></soortproduct>
                                                    <merk>{2}</merk>
                                                    <omschrijving>{3}</omschrijving>
                                                    <aantal>{4}</aantal>
                                                    <bruto>{5}</bruto>
                                                  </artikel>", XmlWaarde(art.InternArtikelnrLeverancier), XmlWaarde(art.Artikelnr), XmlWaarde(art.Merk), XmlWaarde(art.Omschrijving), art.Aantal.ToString(), art.Brutoprijs.ToString("0.00"))
        artikeldata &= data
      Next

      ' The article fragments are inserted as-is because they are already XML. Every other field
      ' is escaped, and the registration goes into soort.
      Dim postData As String = String.Format(" <?xml version=""1.0"" encoding=""UTF-8""?>
                                                  <sendbasket>
                                                    <Basket>
                                                      <van>{0}</van>
                                                      <klant_id>{1}</klant_id>
                                                      <soort>{2}</soort>
                                                      <auto>{3}</auto>
                                                      <routedatum>{4}</routedatum>
                                                      <opmerking>{5}</opmerking>
                                                      <artikelen>{6}</artikelen>
                                                    </Basket>
                                                  </sendbasket>", XmlWaarde(KlantNaam), XmlWaarde(_webshopGegevens.wsv_Klantnr), XmlWaarde(_kenteken), XmlWaarde(AutoOmschrijving), XmlWaarde(LevermethodeString), XmlWaarde(opmerking), artikeldata)

      ' GetOrderUri logs in first if _Hash is still empty.
      Dim request As WebRequest = WebRequest.Create(GetOrderUri)
      request.Method = "POST"
      ' Convert the data to a byte array.
      Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
      ' Set the Content type of the data being posted.
      request.ContentType = "application/x-www-form-urlencoded"
      ' Set the content length of the data being posted.
      request.ContentLength = byteArray.Length
      ' Get the request stream.
      Dim dataStream As Stream = request.GetRequestStream()
      ' Write the data to the request stream.
      dataStream.Write(byteArray, 0, byteArray.Length)
      ' Close the Stream object.
      dataStream.Close()
      ' Get the response.
      Dim response As WebResponse = request.GetResponse()
      ' Get the stream containing content returned by the server.
      dataStream = response.GetResponseStream()

      ' Open the stream using a StreamReader for easy access.
      Dim tekst2 As String
      Dim reader As New StreamReader(dataStream)
      ' Read the content.
      tekst2 = reader.ReadToEnd()
      reader.Close()
      dataStream.Close()

      ' GetResponse throws a WebException for error statuses, so the False path covers only
      ' replies that return without throwing but are not 200.
      If TypeOf response Is HttpWebResponse AndAlso CType(response, HttpWebResponse).StatusCode = HttpStatusCode.OK Then
        rslt = 0
      End If
      ' Close the response.
      response.Close()

      ' rslt = 0 yields True only when the status check above passed.
      Return New WebshopOrderResponse(rslt = 0, Nothing)
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, and SecurityElement.Escape replaces
    ''' &lt;, &gt;, &amp;, " and ' with entities, e.g. "A&amp;B" becomes "A&amp;amp;B".
    ''' </summary>
    Private Shared Function XmlWaarde(ByVal value As Object) As String
      Return System.Security.SecurityElement.Escape(Convert.ToString(value))
    End Function

    Public Overrides Function GetShopNaam() As String
      Return "Gamo webshop"
    End Function

    ''' <summary>
    ''' Logs in on every call and returns Nothing when the reply has no Hash element. The
    ''' registration is added only when one was given.
    ''' </summary>
    Public Overrides Function GetShopUri() As System.Uri

      Dim shopUri As System.Uri
      If GetHash() Then

        ' URL: {webshop}/?action=opencatalogus&hash={hash}&kenteken={kenteken}
        Dim url As String = _webshopUrl
        If Not url.EndsWith("/") Then url &= "/"
        Dim uriString As String
        If Not String.IsNullOrEmpty(_kenteken) Then
          uriString = String.Format("{0}?action=opencatalogus&hash={1}&kenteken={2}", url, _Hash, _kenteken)
        Else
          uriString = String.Format("{0}?action=opencatalogus&hash={1}", url, _Hash)
        End If
        shopUri = New System.Uri(uriString)
      Else
        shopUri = Nothing
      End If

      Return shopUri
    End Function

    Public Overrides Function GetCartUri() As System.Uri
      ' URL: {webshop}/?action=getmybasket&hash={hash}
      Dim url As String = _webshopUrl
      If Not url.EndsWith("/") Then url &= "/"

      ' If GetHash finds no Hash element, its False result is not checked and the URL is built
      ' with an empty hash.
      If String.IsNullOrEmpty(_Hash) Then
        '' Vraag de benodigde gegevens op van de site.
        Me.GetHash()
      End If

      Dim uriString As String = String.Format("{0}?action=getmybasket&hash={1}", url, _Hash)


      Return New System.Uri(uriString)
    End Function

    Public Overrides Function GetOrderUri() As System.Uri
      ' URL: {webshop}/?action=sendbasket&hash={hash}
      Dim url As String = _webshopUrl
      If Not url.EndsWith("/") Then url &= "/"

      If String.IsNullOrEmpty(_Hash) Then
        '' Vraag de benodigde gegevens op van de site.
        Me.GetHash()
      End If

      Dim uriString As String = String.Format("{0}?action=sendbasket&hash={1}", url, _Hash)
      Return New System.Uri(uriString)
    End Function

    ''' <summary>
    ''' Route times are requested without a hash, so no login is needed.
    ''' </summary>
    Public Overrides Function GetDeliveryMethodUri() As Uri
      ' URL: {webshop}/?action=routetijden
      Dim url As String = _webshopUrl
      If Not url.EndsWith("/") Then url &= "/"

      Dim uriString As String = String.Format("{0}?action=routetijden", url)
      Return New System.Uri(uriString)
    End Function

    ''' <summary>
    ''' Credentials are URL-escaped, with Nothing sent as empty. The hash is stored and True
    ''' returned only when /getMyHash/Hash exists; otherwise the result is False.
    ''' </summary>
    Private Function GetHash() As Boolean
      ' URL: {webshop}/?action=getmyhash&gebruiker={gebruiker}&wachtwoord={wachtwoord}
      Dim url As String = _webshopUrl
      If Not url.EndsWith("/") Then url &= "/"

      Dim uriString As String = String.Format("{0}?action=getmyhash&gebruiker={1}&wachtwoord={2}", url, Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))

      Try
        Dim xmlPath As New XPathDocument(uriString)
        Dim xMyhash As XPathNavigator = xmlPath.CreateNavigator.SelectSingleNode("/getMyHash/Hash")
        If xMyhash IsNot Nothing Then
          _Hash = xMyhash.Value
          Return True
        End If
      Catch ex As Exception
        ' Load or parse failures are rethrown as a plain Exception carrying only the original
        ' message, so callers cannot catch them by their original type.
        Throw New System.Exception(ex.Message)
      End Try

      Return False
    End Function

  End Class

End Namespace
