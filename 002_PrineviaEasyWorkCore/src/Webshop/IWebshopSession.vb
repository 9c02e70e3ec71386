Imports Prinevia.EasyCore.Types
Namespace Webshop

	' The session of one wholesaler webshop, as AbstractWebshopSession implements it and 020's mdlWebshop uses it.
	Public Interface IWebshopSession
		''' <summary>
		''' WebshopGegevens and UseRedirectAfterLogin are read-only; SessionID is the one member a
		''' caller can assign.
		''' </summary>
		ReadOnly Property WebshopGegevens As DboWebshopVastGegRow
		ReadOnly Property UseRedirectAfterLogin As Boolean
		Property SessionID As String
		''' <summary>
		''' ClearCart is optional and True when left out, so a plain GetArtikelen() call passes True
		''' to the implementation.
		''' </summary>
		Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Artikel)
		Function GetLevermethoden() As List(Of Levermethode)
		Function OrderArtikelen(artikelen As List(Of Artikel), opmerking As String, levermethode As Levermethode) As WebshopOrderResponse
		''' <summary>
		''' The login request is returned in separate pieces: HTTP method, URI, headers and
		''' parameters.
		''' </summary>
		Function GetLoginHttpMethod() As String
		Function GetLoginUri() As Uri
		Function GetLoginHeaders() As String
		Function GetSessionElementId() As String
		Function GetSessionIdFromDocument(webDocument As String) As String
		Function GetKenteken() As String
		Function GetAutoMerkType() As String
		Function GetShopNaam() As String
		Function GetShopUri() As Uri
		Function GetCartUri() As Uri
		Function GetOrderUri() As Uri
		Function GetDeliveryMethodUri() As Uri
		Function GetLoginParameters() As String
		Function IsCheckoutURL(url As Uri) As Boolean
		Function KanDirectBestellen() As Boolean
		Function KanInDirectBestellen() As Boolean
	End Interface

End Namespace
