Imports System.Net
Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports Prinevia.EasyCore.Types
Namespace Webshop

	Public MustInherit Class AbstractWebshopSession
		Implements IWebshopSession
		Protected _webshopGegevens As DboWebshopVastGegRow
		Protected _webshopGegevensPerPC As DboWebshopVastGegPerPCRow
		Protected _kenteken As String
		Protected _autoMerkType As String
		Protected _webshopUrl As String
		Protected _webshopUrl2 As String

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, webshopGegevensPerPC As DboWebshopVastGegPerPCRow, kenteken As String, autoMerkType As String)
			'Some parties are using new security protocols, needed for application providers
			'TLS 1.2 should be used as soon as they provide it to us.
			System.Net.ServicePointManager.SecurityProtocol =
			Net.SecurityProtocolType.Tls Or
			Net.SecurityProtocolType.Tls11 Or
			Net.SecurityProtocolType.Tls12

			_webshopGegevens = webshopGegevens
			_webshopGegevensPerPC = webshopGegevensPerPC
			_kenteken = kenteken
			_autoMerkType = autoMerkType
			_webshopUrl = webshopGegevens.wsv_URL
			_webshopUrl2 = webshopGegevens.wsv_URL2
		End Sub

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, webshopGegevensPerPC As DboWebshopVastGegPerPCRow, kenteken As String)
			Me.New(webshopGegevens, webshopGegevensPerPC, kenteken, "")
		End Sub

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String)
			Me.New(webshopGegevens, Nothing, kenteken, "")
		End Sub

		Public Sub New(webshopGegevens As DboWebshopVastGegRow, kenteken As String, autoMerkType As String)
			Me.New(webshopGegevens, Nothing, kenteken, autoMerkType)
		End Sub

		Public ReadOnly Property WebshopGegevens As DboWebshopVastGegRow Implements IWebshopSession.WebshopGegevens
			Get
				Return _webshopGegevens
			End Get
		End Property


		Public Overridable ReadOnly Property UseRedirectAfterLogin As Boolean Implements IWebshopSession.UseRedirectAfterLogin
			Get
				Return False
			End Get
		End Property

		''' <summary>
		''' Haal artikelen uit het winkelmandje dat door deze module wordt gevuld, zodat we de artikel-informatie hiervan kunnen gebruiken
		''' </summary>
		''' <param name="ClearCart"></param>
		''' <returns></returns>
		Public Overridable Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Artikel) Implements IWebshopSession.GetArtikelen
			Return Nothing
		End Function

		''' <summary>
		''' Haal de levermethodes op die voor de leveranciers van toepassing zijn, zodat we deze kunnen doorgeven aan het orderen van producten
		''' </summary>
		''' <returns></returns>
		Public Overridable Function GetLevermethoden() As List(Of Levermethode) Implements IWebshopSession.GetLevermethoden
			Return Nothing
		End Function

		''' <summary>
		''' Plaats een bestelling voor artikelen bij de leveranciers via de desbetreffende module. 
		''' </summary>
		''' <param name="artikelen"></param>
		''' <param name="opmerking"></param>
		''' <param name="levermethode"></param>
		''' <returns></returns>
		Public Overridable Function OrderArtikelen(artikelen As List(Of Artikel), opmerking As String, levermethode As Levermethode) As WebshopOrderResponse Implements IWebshopSession.OrderArtikelen
			Return New WebshopOrderResponse(False, Nothing)
		End Function

		Public Overridable Function GetLoginHttpMethod() As String Implements IWebshopSession.GetLoginHttpMethod
			Return "POST"
		End Function

		Public Overridable Function GetLoginUri() As Uri Implements IWebshopSession.GetLoginUri
			Return Nothing
		End Function

		Public Overridable Function GetLoginHeaders() As String Implements IWebshopSession.GetLoginHeaders
			Return Nothing
		End Function

		Public Overridable Function GetSessionElementId() As String Implements IWebshopSession.GetSessionElementId
			Return Nothing
		End Function

		Public Overridable Function GetSessionIdFromDocument(webDocument As String) As String Implements IWebshopSession.GetSessionIdFromDocument
			Return Nothing
		End Function

		Public Overridable Function GetKenteken() As String Implements IWebshopSession.GetKenteken
			Return _kenteken
		End Function

		Public Overridable Function GetAutoMerkType() As String Implements IWebshopSession.GetAutoMerkType
			Return _autoMerkType
		End Function

		Public Overridable Function GetShopNaam() As String Implements IWebshopSession.GetShopNaam
			Return "Web shop"
		End Function

		Public Overridable Function GetShopUri() As Uri Implements IWebshopSession.GetShopUri
			Return Nothing
		End Function

		Public Overridable Function GetCartUri() As Uri Implements IWebshopSession.GetCartUri
			Return Nothing
		End Function

		Public Overridable Function GetOrderUri() As Uri Implements IWebshopSession.GetOrderUri
			Return Nothing
		End Function

		Public Overridable Function GetDeliveryMethodUri() As Uri Implements IWebshopSession.GetDeliveryMethodUri
			Return Nothing
		End Function

		Private _SessionID As String
		Public Overridable Property SessionID As String Implements IWebshopSession.SessionID
			Get
				Return _SessionID
			End Get
			Set(value As String)
				_SessionID = value
			End Set
		End Property

		Public Overridable Function GetLoginParameters() As String Implements IWebshopSession.GetLoginParameters
			Return Nothing
		End Function

		''' <summary>
		'''  Controleer of de huidige url waar we naartoe gaan bij de leverancier de url is waarin de gegevens van
		'''  het betreffende order in kwestie voor deze leverancier getoond wordt, zodat we van daaruit de regelid kunnen
		'''  bekijken per regel.
		'''  Dit is een hack om het order te kunnen verwerken voordat de gebruiker verdergaat met de betaling
		'''  We doen dit via de browser, maar niet voor alle leveranciers werkt deze methode
		''' </summary>
		''' <param name="url"></param>
		''' <returns></returns>
		Public Overridable Function IsCheckoutURL(url As Uri) As Boolean Implements IWebshopSession.IsCheckoutURL
			Return False
		End Function

		Public Overridable Function KanDirectBestellen() As Boolean Implements IWebshopSession.KanDirectBestellen
			Return False
		End Function

		Public Overridable Function KanInDirectBestellen() As Boolean Implements IWebshopSession.KanInDirectBestellen
			Return False
		End Function

	End Class
End Namespace
