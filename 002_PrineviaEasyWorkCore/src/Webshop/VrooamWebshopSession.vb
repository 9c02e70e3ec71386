Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.XPath
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.QuickORM
Imports Prinevia.EasyCore.Types
Namespace Webshop
	''' <summary>
	''' Talks to the webshop through form-encoded POST requests that return XML. SessionID holds the
	''' user hash: GetShopUri sets it, or GetArtikelen sets it when empty, and AddArtikel and
	''' ProcessBasket then reuse it.
	''' </summary>
	Public Class VrooamWebshopSession
		Inherits AbstractWebshopSession

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, webshopGegevensPerPC As DboWebshopVastGegPerPCRow, kenteken As String)
			' ServicePointManager.SecurityProtocol is process-wide, so constructing this session
			' changes the protocols for every later HTTP connection in the application.
			MyBase.New(webshopGegevens, webshopGegevensPerPC, kenteken)
			'Some parties are using new security protocols, needed for application providers
			'TLS 1.2 should be used as soon as they provide it to us.
			System.Net.ServicePointManager.SecurityProtocol =
			Net.SecurityProtocolType.Tls Or
			Net.SecurityProtocolType.Tls11 Or
			Net.SecurityProtocolType.Tls12
		End Sub

		''' <summary>
		''' Each call requests a fresh hash and overwrites SessionID, so the browser login and the
		''' later cart calls share one hash. A licence plate, when present, is appended without
		''' encoding.
		''' </summary>
		Public Overrides Function GetShopUri() As Uri
			Dim url As String = WebshopGegevens.wsv_URL
			SessionID = GetHash()
			If Not String.IsNullOrEmpty(_kenteken) Then
				url = String.Format("{0}?action=login&hash={1}&kenteken={2}", url, SessionID, _kenteken)
			Else
				url = String.Format("{0}?action=login&hash={1}", url, SessionID)
			End If
			Return New Uri(url)
		End Function

		''' <summary>
		''' Per-PC credentials are used whenever that row exists with a non-empty username. The
		''' null-conditional check also covers a missing per-PC row, which falls back to the shared
		''' webshop credentials.
		''' </summary>
		Private Function GetHash() As String
			Dim Url As String = WebshopGegevens.wsv_URL

			Dim body As String = ""
			If Not String.IsNullOrEmpty(_webshopGegevensPerPC?.wsvpc_Gebruikersnaam) Then
				body = String.Format("action=getUserHash&username={0}&password={1}", WebUtility.UrlEncode(_webshopGegevensPerPC.wsvpc_Gebruikersnaam), WebUtility.UrlEncode(_webshopGegevensPerPC.wsvpc_Wachtwoord))
			Else
				body = String.Format("action=getUserHash&username={0}&password={1}", WebUtility.UrlEncode(_webshopGegevens.wsv_Gebruikersnaam), WebUtility.UrlEncode(_webshopGegevens.wsv_Wachtwoord))
			End If

			Dim req As WebRequest = WebRequest.Create(Url)

			req.Method = "POST"
			req.ContentType = "application/x-www-form-urlencoded"

			' We need to count how many bytes we're sending. 
			' Post'ed Faked Forms should be name=value&
			Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(body)

			Using reqStream As Stream = req.GetRequestStream()
				reqStream.Write(bytes, 0, bytes.Length)
			End Using
			' Only the first hash element under the getUserHash root is used. If the response has
			' none, Nothing is returned and the caller stores that as SessionID.
			Using sr As New StreamReader(req.GetResponse().GetResponseStream())
				Dim myXPathDoc As XPathDocument = New XPathDocument(sr)
				Dim myNav As XPathNavigator = myXPathDoc.CreateNavigator()
				Dim sele As XPathNodeIterator = myNav.Select("/getUserHash/hash")
				If sele.MoveNext Then
					Return sele.Current.Value
				End If
			End Using

			Return Nothing
		End Function

		''' <summary>
		''' Reads the cart. With ClearCart True, the same request also asks the server to empty the
		''' cart, and ClearBasket relies on this.
		''' </summary>
		Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Artikel)
			Dim artikelen As New List(Of Artikel)

			' A hash is fetched only when none is stored yet, so this works even when GetShopUri
			' was never called.
			If String.IsNullOrEmpty(SessionID) Then SessionID = GetHash()

			Dim body As String
			If ClearCart Then
				body = String.Format("action=getCart&hash={0}&emptycart=true", SessionID)
			Else
				body = String.Format("action=getCart&hash={0}&emptycart=false", SessionID)
			End If

			Dim req As WebRequest = WebRequest.Create(_webshopUrl)

			req.Method = "POST"
			req.ContentType = "application/x-www-form-urlencoded"

			' We need to count how many bytes we're sending. 
			' Post'ed Faked Forms should be name=value&
			Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)

			Using reqStream As Stream = req.GetRequestStream()
				reqStream.Write(bytes, 0, bytes.Length)
			End Using
			Using sr As New StreamReader(req.GetResponse().GetResponseStream())
				Dim myXPathDoc As XPathDocument = New XPathDocument(sr)
				Dim myNav As XPathNavigator = myXPathDoc.CreateNavigator()
				Dim sele As XPathNodeIterator = myNav.Select("/getCart/items/item")
				Do While sele.MoveNext
					Dim artikel As New Artikel
					' The item's id attribute becomes the supplier's internal article number.
					' AddArtikel later posts this value back as silisys.
					artikel.InternArtikelnrLeverancier = sele.Current.GetAttribute("id", "")

					' Child elements are matched by name in any order. Unknown children are
					' ignored, and a missing child leaves that property at its starting value.
					Dim itemChildren As XPathNodeIterator = sele.Current.SelectChildren(XPathNodeType.Element)
					While itemChildren.MoveNext
						If itemChildren.Current.LocalName.Equals("fabriekscode") Then
							artikel.Artikelnr = itemChildren.Current.Value
						End If
						artikel.Artikelgroep = 0
						If itemChildren.Current.LocalName.Equals("omschrijving") Then
							artikel.Omschrijving = itemChildren.Current.Value
						End If
						If itemChildren.Current.LocalName.Equals("aantal") Then
							artikel.Aantal = EigenValDec(itemChildren.Current.Value)
						End If
						If itemChildren.Current.LocalName.Equals("bruto") Then
							artikel.Brutoprijs = EigenValDec(itemChildren.Current.Value)
						End If
						If itemChildren.Current.LocalName.Equals("netto") Then
							artikel.Nettoprijs = EigenValDec(itemChildren.Current.Value)
						End If
					End While
					artikelen.Add(artikel)
				Loop
			End Using

			Return artikelen
		End Function


		Private Sub ClearBasket()
			' The returned list is discarded; only the emptycart=true side effect matters here.
			GetArtikelen()
		End Sub

		''' <summary>
		''' Returns True only when the response holds an accepted element whose value is zero or
		''' more, such as "1" or "0". A negative value, or no accepted element at all, gives False.
		''' A non-numeric value makes CType throw.
		''' </summary>
		Private Function AddArtikel(artikel As Artikel) As Boolean

			Dim body As String = String.Format("action=addArticleToCart&hash={0}&silisys={1}&aantal={2}", SessionID, WebUtility.UrlEncode(artikel.InternArtikelnrLeverancier), artikel.Aantal)

			Dim req As WebRequest = WebRequest.Create(_webshopUrl)

			req.Method = "POST"
			req.ContentType = "application/x-www-form-urlencoded"

			' We need to count how many bytes we're sending. 
			' Post'ed Faked Forms should be name=value&
			Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)

			Using reqStream As Stream = req.GetRequestStream()
				reqStream.Write(bytes, 0, bytes.Length)
			End Using
			Dim gelukt = False
			Using sr As New StreamReader(req.GetResponse().GetResponseStream())
				Dim res As String = sr.ReadToEnd
				Using esr As New StringReader(res)
					Dim myXPathDoc As XPathDocument = New XPathDocument(esr)
					Dim myNav As XPathNavigator = myXPathDoc.CreateNavigator()
					Dim sele As XPathNodeIterator = myNav.Select("/addArticleToCart")
					While sele.MoveNext
						Dim ch As XPathNodeIterator = sele.Current.SelectChildren(XPathNodeType.Element)
						While ch.MoveNext
							If ch.Current.LocalName.Equals("accepted") Then
								gelukt = (CType(ch.Current.Value, Decimal) >= 0.0D)
							End If
						End While
					End While
				End Using
			End Using

			Return gelukt
		End Function

		''' <summary>
		''' referentie is sent as opdrachtnummer. Spaces in it and in opmerking become underscores
		''' before URL encoding, so "order 12" is sent as order_12.
		''' </summary>
		Private Function ProcessBasket(referentie As String, opmerking As String, Optional kenteken As String = "", Optional levermethode As Levermethode = Nothing) As WebshopOrderResponse


			Dim id As String = referentie
			Dim kentekenString As String = ""

			If Not String.IsNullOrEmpty(kenteken) Then
				kentekenString = String.Format("&kenteken={0}", kenteken)
			End If
			Dim levermethodeString As String = ""
			' The datum parameter is sent only when the order method is a non-empty string. The
			' "Zo snel mogelijk" choice from GetLevermethoden has an empty method, so it sends no
			' date.
			If levermethode IsNot Nothing AndAlso TypeOf levermethode.WebshobOrderMethode Is String AndAlso Not String.IsNullOrEmpty(levermethode.WebshobOrderMethode) Then
				levermethodeString = String.Format("&datum={0}", levermethode.WebshobOrderMethode)
			End If

			Dim body As String = String.Format("action=processBasket&hash={0}{1}&opdrachtnummer={2}&opmerking={3}{4}", SessionID, kentekenString, WebUtility.UrlEncode(id.Replace(" ", "_")), WebUtility.UrlEncode(opmerking.Replace(" ", "_")), levermethodeString)

			Dim req As WebRequest = WebRequest.Create(_webshopUrl)

			req.Method = "POST"
			req.ContentType = "application/x-www-form-urlencoded"

			' We need to count how many bytes we're sending. 
			' Post'ed Faked Forms should be name=value&
			Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)

			Using reqStream As Stream = req.GetRequestStream()
				reqStream.Write(bytes, 0, bytes.Length)
			End Using
			Dim gelukt = False
			Dim orderId As String = Nothing
			Using sr As New StreamReader(req.GetResponse().GetResponseStream())
				Dim res As String = sr.ReadToEnd
				Using esr As New StringReader(res)
					Dim myXPathDoc As XPathDocument = New XPathDocument(esr)
					Dim myNav As XPathNavigator = myXPathDoc.CreateNavigator()
					Dim sele As XPathNodeIterator = myNav.Select("/processBasket")
					While sele.MoveNext
						Dim ch As XPathNodeIterator = sele.Current.SelectChildren(XPathNodeType.Element)
						While ch.MoveNext
							' The order counts as processed only when orderverwerkt is exactly
							' "true", case-sensitive. orderid is returned as sent, or Nothing when
							' it is missing.
							If ch.Current.LocalName.Equals("orderverwerkt") Then
								gelukt = (ch.Current.Value = "true")
							End If
							If ch.Current.LocalName.Equals("orderid") Then
								orderId = ch.Current.Value
							End If
						End While
					End While
				End Using
			End Using

			Return New WebshopOrderResponse(gelukt, orderId)

		End Function


		''' <summary>
		''' Plaats een bestelling voor artikelen bij de leveranciers via de desbetreffende module. 
		''' </summary>
		''' <param name="artikelen"></param>
		''' <param name="opmerking"></param>
		''' <returns></returns>
		Public Overrides Function OrderArtikelen(artikelen As List(Of Artikel), opmerking As String, levermethode As Levermethode) As WebshopOrderResponse
			' The basket is emptied first so that only these articles are ordered, then each
			' article is added in turn. The basket is processed only when every add succeeds. The
			' first failed add returns a failure without an order id, and any articles already
			' added stay in the basket.
			ClearBasket()

			For Each artikel As Artikel In artikelen
				If Not AddArtikel(artikel) Then Return New WebshopOrderResponse(False, Nothing)
			Next

			' The caller's remark is passed as the order reference, and the remark parameter
			' itself is sent empty.
			Return ProcessBasket(opmerking, "", GetKenteken(), levermethode)
		End Function

		''' <summary>
		''' Offers today as an undated first option, then every weekday among the next nine days.
		''' Starting on a Friday this gives five dates (Monday to Friday of the next week); starting
		''' on a Monday it gives seven.
		''' </summary>
		Public Overrides Function GetLevermethoden() As List(Of Levermethode)
			Dim levermethodenLijst As New List(Of Levermethode)
			Dim vandaag As Date = Date.Now.Date
			levermethodenLijst.Add(New Levermethode() With {.LeverdatumTijd = vandaag, .Omschrijving = "Zo snel mogelijk", .WebshobOrderMethode = ""})
			For i As Integer = 1 To 9
				Dim leverdatum As Date = vandaag.AddDays(i)
				If leverdatum.DayOfWeek <> DayOfWeek.Saturday AndAlso leverdatum.DayOfWeek <> DayOfWeek.Sunday Then
					' The description uses the current culture's day and month names. The order
					' method is the date as day, month and four-digit year with no separators, and
					' ProcessBasket sends it as datum.
					levermethodenLijst.Add(New Levermethode() With {.LeverdatumTijd = leverdatum, .Omschrijving = String.Format("{0:dddd dd MMMM}", leverdatum), .WebshobOrderMethode = String.Format("{0:ddMMyyyy}", leverdatum)})
				End If
			Next
			Return levermethodenLijst
		End Function

		Public Overrides Function KanDirectBestellen() As Boolean

			Return True
		End Function

		Public Overrides Function KanInDirectBestellen() As Boolean
			Return True
		End Function
	End Class
End Namespace
