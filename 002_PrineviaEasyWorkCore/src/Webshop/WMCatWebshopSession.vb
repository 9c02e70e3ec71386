Imports System.Net
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.QuickORM
Imports Prinevia.EasyCore.Types
Namespace Webshop
	''' <summary>
	''' Reads the cart as a fixed-width text export fetched with a GET request, and builds
	''' parameters for a browser login. Direct ordering is not offered, because KanDirectBestellen
	''' returns False.
	''' </summary>
	Public Class WMCatWebshopSession
		Inherits AbstractWebshopSession

		Private Const _TrustedAppId As String = "YOUR-TRUSTED-APP-ID"
		Private Const _Sid As String = "YOUR-SID"

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, webshopGegevensPerPC As DboWebshopVastGegPerPCRow, kenteken As String)
			MyBase.New(webshopGegevens, webshopGegevensPerPC, kenteken)
			'Some parties are using new security protocols, needed for application providers
			'TLS 1.2 should be used as soon as they provide it to us.
			System.Net.ServicePointManager.SecurityProtocol =
			Net.SecurityProtocolType.Tls Or
			Net.SecurityProtocolType.Tls11 Or
			Net.SecurityProtocolType.Tls12
		End Sub

		Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Artikel)

			Dim artikelen As New List(Of Artikel)

			Dim url As String
			' The shared credentials are used when there is no per-PC row or its username is
			' empty. Missing values are sent as empty strings, escaped for the query.
			If _webshopGegevensPerPC Is Nothing OrElse String.IsNullOrEmpty(_webshopGegevensPerPC.wsvpc_Gebruikersnaam) Then
				url = String.Format("{0}?KD={1}&PW={2}&FMT=tcdbest4&VER=1&SPR=9&MODE=1&KAT=90", GetCartUri, Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))
			Else
				url = String.Format("{0}?KD={1}&PW={2}&FMT=tcdbest4&VER=1&SPR=9&MODE=1&KAT=90", GetCartUri, Uri.EscapeDataString(If(_webshopGegevensPerPC.wsvpc_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevensPerPC.wsvpc_Wachtwoord, "")))
			End If
			Using wc As New WebClient
				Dim cartResult As String = wc.DownloadString(url)
				If cartResult IsNot Nothing Then
					' Splitting on CR and LF separately, with empty entries removed, drops blank
					' lines. The result is processed only when it has more than three lines and
					' the first line names the requested tcdbest4 format, ignoring case.
					Dim regels As String() = cartResult.Split((vbCrLf).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
					If regels IsNot Nothing AndAlso regels.Count > 3 AndAlso regels(0).ToLower().Contains("tcdbest4") Then
						For Each regel As String In regels
							If regel.Length >= 7 Then
								' Zero-based positions 3 to 6 hold the record type, and 7 to 9
								' hold a line id. Type 1200 carries article data and 1201 carries
								' prices, and the shared line id merges both into one Artikel
								' through AddGetArtikel. Lines too short for their fields are
								' skipped.
								Select Case regel.Substring(3, 4)
									Case "1200"
										If regel.Length >= 234 Then
											Dim artikel As Artikel = AddGetArtikel(artikelen, regel.Substring(7, 3))
											If String.IsNullOrEmpty(artikel.Artikelnr) Then artikel.Artikelnr = regel.Substring(10, 22).Trim
											artikel.Merk = regel.Substring(32, 10).Trim
											artikel.Omschrijving = regel.Substring(42, 60).Trim
											' Dots are removed and the parsed value is divided by
											' 100, so a field that parses to 250 gives a quantity
											' of 2.5.
											Dim aantal As Decimal = EigenValDec(regel.Substring(204, 10).Replace(".", "").Trim)
											artikel.Aantal = aantal / 100
											artikel.InternArtikelnrLeverancier = regel.Substring(212, 22).Trim
										End If
									Case "1201"
										If regel.Length >= 80 Then
											Dim artikel As Artikel = AddGetArtikel(artikelen, regel.Substring(7, 3))
											If String.IsNullOrEmpty(artikel.Artikelnr) Then artikel.Artikelnr = regel.Substring(10, 22).Trim
											' Only euro prices are used. Code VK sets the gross
											' price and EK the net price, both divided by 100 like
											' the quantity; other codes are ignored.
											If regel.Substring(35, 3).ToUpper = "EUR" Then
												Dim prijs As Decimal = EigenValDec(regel.Substring(47, 10).Replace(".", "").Trim)
												Select Case regel.Substring(77, 3).Trim.ToUpper
													Case "VK"
														artikel.Brutoprijs = prijs / 100
													Case "EK"
														artikel.Nettoprijs = prijs / 100
												End Select
											End If

										End If

								End Select
							End If
						Next
					End If
				End If

				' Clearing is a second request, identical to the read except that MODE=1 becomes
				' MODE=0, and it is made only after the cart has been read.
				If ClearCart Then wc.DownloadString(url.Replace("MODE=1", "MODE=0"))

			End Using

			Return artikelen
		End Function


		''' <summary>
		''' Returns the Artikel with this line id, creating and appending one the first time the id
		''' is seen. A price record that arrives before its article record therefore still lands on
		''' the same entry.
		''' </summary>
		Private Function AddGetArtikel(artikelen As List(Of Artikel), regelId As String) As Artikel
			If artikelen Is Nothing Then artikelen = New List(Of Artikel)
			Dim artikel = artikelen.FirstOrDefault(Function(x) x.RegelIdLeverancier = regelId)
			If artikel Is Nothing Then
				artikel = New Artikel() With {.RegelIdLeverancier = regelId}
				artikelen.Add(artikel)
			End If
			Return artikel
		End Function
		Public Overrides Function GetShopNaam() As String
			Return "WMCat (Wessel Muller)"
		End Function

		Public Overrides Function GetShopUri() As Uri
			' Falls back to a fixed login address when no webshop URL is configured. GetLoginUri
			' applies the same rule, while GetCartUri uses the second URL.
			If String.IsNullOrEmpty(_webshopUrl) Then Return New Uri("https://katalog.wmkat.de/loginh.aspx") Else Return New Uri(_webshopUrl)
		End Function

		Public Overrides Function GetCartUri() As Uri
			If String.IsNullOrEmpty(_webshopUrl2) Then Return New Uri("https://katalog.wmkat.de/ootrans.aspx") Else Return New Uri(_webshopUrl2)
		End Function


		Public Overrides Function GetLoginUri() As Uri
			If String.IsNullOrEmpty(_webshopUrl) Then Return New Uri("https://katalog.wmkat.de/loginh.aspx") Else Return New Uri(_webshopUrl)
		End Function


		Public Overrides Function GetLoginParameters() As String
			Dim parameters As String = ""

			If _webshopGegevensPerPC Is Nothing OrElse String.IsNullOrEmpty(_webshopGegevensPerPC.wsvpc_Gebruikersnaam) Then
				parameters = String.Format("sid={0}&user={1}&pw={2}", _Sid, Uri.EscapeDataString(If(_webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevens.wsv_Wachtwoord, "")))
			Else
				parameters = String.Format("sid={0}&user={1}&pw={2}", _Sid, Uri.EscapeDataString(If(_webshopGegevensPerPC.wsvpc_Gebruikersnaam, "")), Uri.EscapeDataString(If(_webshopGegevensPerPC.wsvpc_Wachtwoord, "")))
			End If
			If Not String.IsNullOrEmpty(_kenteken) Then
				' The licence plate is sent as ref with its dashes removed, so "12-AB-34" becomes
				' "12AB34"; it is not escaped.
				parameters &= String.Format("&ref={0}", _kenteken.Replace("-", ""))
			End If

			Return parameters
		End Function

		Public Overrides Function KanInDirectBestellen() As Boolean
			Return True
		End Function

		Public Overrides Function KanDirectBestellen() As Boolean
			Return False
		End Function

	End Class


End Namespace
