' Connects to a webshop that authenticates by posting credentials to auth/credentials and answers
' with an XML session id and auth token. GetShopUri logs in through GetHash, keeps the session id
' in SessionID, and builds a catalogue URL that carries the token, optionally opened on a
' formatted registration. GetArtikelen then reads the cart as JSON, sending SessionID as the ss-id
' cookie. It therefore depends on a login having filled SessionID first.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports Prinevia.EasyCore.Types
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net
Imports Prinevia.Common
Imports System.IO
Imports System.Xml

Namespace Webshop
  Public Class GHSWebshopSession

    Inherits AbstractWebshopSession

    Public Sub New(ByVal webshopGegevens As DboWebshopVastGegRow, kenteken As String)
      MyBase.New(webshopGegevens, kenteken)
    End Sub

    Public Overrides Function GetShopUri() As System.Uri
      Dim authToken As String = ""
      ' SessionID is passed by reference so the login can write the new session id back into it.
      ' Each call to GetShopUri logs in again.
      GetHash(SessionID, authToken)

      ' The shop link is built on _webshopUrl2, while the login and cart requests use _webshopUrl.
      Dim url As String = _webshopUrl2
      If Not url.EndsWith("/") Then url &= "/"

      ' With a registration, the token goes on a car/licenseplate/{plate}/home path. Otherwise
      ' only ?auth_token= is appended to the base URL.
      If Not String.IsNullOrEmpty(_kenteken) Then
        Dim kenteken As String = Prinevia.Common.KentekenFunctions.Format(_kenteken)
        url &= String.Format("car/licenseplate/{0}/home?auth_token={1}", kenteken, authToken)
      Else
        url &= String.Format("?auth_token={0}", authToken)
      End If

      Dim shopUri As New System.Uri(url)
      Return shopUri
    End Function

    Public Overrides Function GetLoginParameters() As String
      Return String.Format("UserName={0}&Password={1}&RememberMe=false", Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))

    End Function

    Private Function GetHash(ByRef sessieId As String, ByRef authToken As String) As Boolean

      ' URL: {webshop}/auth/credentials?format=xml
      Dim url As String = _webshopUrl
      If Not url.EndsWith("/") Then url &= "/"
      Dim postData As String = String.Format("UserName={0}&Password={1}&RememberMe=false", Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))

      Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url & "auth/credentials?format=xml"), HttpWebRequest)
      request.Headers = New WebHeaderCollection()
      ' The customer number from the webshop row is sent as the X-ApiKey header. The Accept header
      ' matches the format=xml query.
      request.Headers.Add("X-ApiKey", _webshopGegevens.wsv_Klantnr)
      request.Accept = "application/xml"
      request.Method = "POST"
      request.ContentType = "application/x-www-form-urlencoded; charset=UTF-8"
      Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
      Using requestStream As Stream = request.GetRequestStream()
        requestStream.Write(byteArray, 0, byteArray.Length)
      End Using
      ' If the reply lacks a SessionId or AuthToken element, indexing gives Nothing and reading
      ' InnerText throws. So the function either returns True or throws, and HTTP error statuses
      ' surface as a WebException from GetResponse.
      Using reader As StreamReader = New StreamReader(request.GetResponse().GetResponseStream())
        Dim xdoc As New XmlDocument()
        xdoc.Load(reader)
        sessieId = xdoc.DocumentElement.GetElementsByTagName("SessionId")(0).InnerText
        authToken = xdoc.DocumentElement.GetElementsByTagName("AuthToken")(0).InnerText
        Return True
      End Using

    End Function

    Public Overrides Function GetArtikelen(Optional ByVal ClearCart As Boolean = True) As List(Of Artikel)
      ' URL: {webshop}/cart, json/Content-Type
      'Cookie: ss-id=[SessieId]
      Dim client As WebClient = New WebClient()
      client.Headers.Add("Cookie", "ss-id=" + SessionID)
      client.Headers.Add("Accept", "application/json")
      Dim carMainData As String = client.DownloadString(_webshopUrl & "/cart")
      Dim artikelen As New List(Of Artikel)
      Dim jObj As JObject = JObject.Parse(carMainData)
      If jObj IsNot Nothing Then
        ' Each child of the items array becomes one Artikel. A reply without items gives no
        ' children and an empty list.
        Dim itemArtikelen As IJEnumerable(Of JToken) = jObj.SelectTokens("items").Children

        If itemArtikelen.Count > 0 Then
          For Each item In itemArtikelen
            Dim nieuwArtikel As New Artikel
            ' 0 and an empty string are passed as the defaults for each field. productId is kept
            ' as InternArtikelnrLeverancier, and the brand comes from the nested product.brandName
            ' path.
            nieuwArtikel.Aantal = ConvertFunctions.FixDBNullDecimal(item.SelectToken("quantity"), 0)
            nieuwArtikel.Artikelnr = ConvertFunctions.FixDBNullString(item.SelectToken("articleNo"), "")
            nieuwArtikel.Brutoprijs = ConvertFunctions.FixDBNullDecimal(item.SelectToken("brutoPrice"), 0)
            nieuwArtikel.InternArtikelnrLeverancier = ConvertFunctions.FixDBNullString(item.SelectToken("productId"), "")
            nieuwArtikel.Merk = ConvertFunctions.FixDBNullString(item.SelectToken("product.brandName"), "")
            nieuwArtikel.Nettoprijs = ConvertFunctions.FixDBNullDecimal(item.SelectToken("nettoPrice"), 0)
            nieuwArtikel.Omschrijving = ConvertFunctions.FixDBNullString(item.SelectToken("productName"), "")
            artikelen.Add(nieuwArtikel)
          Next

        End If

      End If

      Return artikelen
    End Function

    ''' <summary>
    ''' This session answers False here and True for KanInDirectBestellen.
    ''' </summary>
    Public Overrides Function KanDirectBestellen() As Boolean
      Return False
    End Function

    Public Overrides Function KanInDirectBestellen() As Boolean
      Return True
    End Function
  End Class
End Namespace
