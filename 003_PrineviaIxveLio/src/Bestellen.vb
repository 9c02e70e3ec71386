' Builds a supplier order from a local list of articles through a catalog factory and reports the
' outcome as a Result. Articles are added with BestellijstAdd, which uses CheckArtikel to look up
' a supplier product number and may ask the user to pick one in a choice dialog. Articles without
' such a number are kept aside in a separate list. BestellijstBestellen creates a cart item for
' each resolved article, places the order and shows the user which articles were not ordered. The
' catalog factory is created lazily from URL, APIKey, Username and Password, and it is dropped
' after each order attempt.
Imports Prinevia.Catalog

Imports Prinevia.Common

Imports Prinevia.EasyCore.WinForms

Public Class Bestellen
	Private fBestellijst As New List(Of Artikel)
	Private fNietBesteld As New List(Of Artikel)
	Private fOrdernr As Integer = 0
	Private fCatalogFactory As CatalogFactory
	''' <summary>
	''' Holds the delivery time in UTC. Levertijd converts it back to local time when read.
	''' </summary>
	Private fLevertijdUTC As Date = Now.ToUniversalTime

	Public Property URL As String = "https://api2.ghs-automotive.nl/api"
	Public Property APIKey As String = "YOUR_API_KEY"
	Public Property Username As String = ""
	Public Property Password As String = ""
	Public Property Referentie As String = ""
	Public Property Opmerking As String

	Public Enum LeverModi
		Afhalen
		Bezorgen
	End Enum
	Public Property LeverModus As LeverModi = LeverModi.Afhalen
	Public Property CompleetLeveren As Boolean

	Public Property Levertijd As Date
		Get
			Return fLevertijdUTC.ToLocalTime
		End Get
		Set(value As Date)
			' A value at exactly midnight is treated as a date only. It is relabelled as UTC
			' without shifting, so the calendar day stays the same; any other time is converted
			' from local time.
			If value.TimeOfDay = TimeSpan.Zero Then
				fLevertijdUTC = Date.SpecifyKind(value, DateTimeKind.Utc)
			Else
				fLevertijdUTC = value.ToUniversalTime
			End If
		End Set
	End Property

	ReadOnly Property Ordernr As Integer
		Get
			Return fOrdernr
		End Get
	End Property

	ReadOnly Property Bestellijst As List(Of Artikel)
		Get
			Return fBestellijst
		End Get
	End Property

	''' <summary>
	''' Clears both the order list and the not-ordered list, so the next order starts from nothing.
	''' </summary>
	Public Sub BestellijstClear()
		fBestellijst.Clear()
		fNietBesteld.Clear()
	End Sub

	Public Sub BestellijstAdd(artikel As Artikel)
		' A duplicate ArtikelID only adds its quantity to the existing entry. It does not trigger
		' a second catalog lookup.
		Dim bestaand As Artikel = fBestellijst.Find(Function(x) x.ArtikelID = artikel.ArtikelID)
		If bestaand IsNot Nothing Then
			bestaand.BestelAantal += artikel.BestelAantal
		Else
			artikel = CheckArtikel(artikel)
			' CheckArtikel leaves InternArtikelnr empty when no match is found, the user picks
			' "Niet bestellen" or the dialog is cancelled. Such articles go to the not-ordered
			' list.
			If String.IsNullOrEmpty(artikel.InternArtikelnr) Then
				fNietBesteld.Add(artikel)
			Else
				fBestellijst.Add(artikel)
			End If
		End If
	End Sub

	''' <summary>
	''' Returns the same instance it was given, possibly with InternArtikelnr filled in. An article
	''' that already has a number is returned without any lookup.
	''' </summary>
	Public Function CheckArtikel(art As Artikel) As Artikel
		If String.IsNullOrEmpty(art.InternArtikelnr) Then
			If fCatalogFactory Is Nothing Then
				Dim settings As New SettingsGhsCatalog With {.ApiUrl = Me.URL, .ApiKey = Me.APIKey, .Username = Me.Username, .Password = Me.Password}
				fCatalogFactory = New CatalogFactory(settings)
			End If
			Dim search As String = art.Artikelnr
			Dim params As New ProductSearchParametersModel With {.SearchTerm = search}
			Dim products As List(Of ProductModel) = fCatalogFactory.SearchProducts(params)
			Dim ix As Integer = 1
			If products IsNot Nothing Then
				Using keuzeScherm As New FrmKeuzeScherm("Kies het gewenste artikel:", "Er is geen leveranciersnummer gevonden voor artikel:_" & art.Artikelnr & " - " & art.Omschrijving & "_Kies het gewenste artikel.")
					With keuzeScherm
						.Width = 600
						.Height = 300
						' Entry 0 is the opt-out choice, which is checked against GetResultaat.ID
						' below.
						.AddItem(0, "Niet bestellen", Nothing)
						For Each product As ProductModel In products
							.AddItem(ix, product.ProductNr & " - " & product.Description, product)
						Next
						If .ShowDialog(GlobalFunctions.GetGlobalParentForm) = DialogResult.OK Then
							Application.DoEvents()
							If .GetResultaat.ID = 0 Then
								art.InternArtikelnr = ""
							Else
								art.InternArtikelnr = CType(.GetResultaat.Object, ProductModel).InternalProductNr
							End If
						End If
					End With
				End Using
			Else
				art.InternArtikelnr = ""
			End If
		End If
		Return art
	End Function

	''' <summary>
	''' Each article with an empty InternArtikelnr is moved to the not-ordered list. Each failed
	''' cart item records its error in the result, which is overwritten by later failures, and the
	''' loop continues. The order is still placed with whatever cart items succeeded.
	''' </summary>
	Public Function BestellijstBestellen() As Result
		Dim result As New Result
		Dim cartItems As New Dictionary(Of String, Tuple(Of CartItemModel, List(Of ShippingInformationModel)))

		If fBestellijst IsNot Nothing AndAlso fBestellijst.Count > 0 Then
			If fCatalogFactory Is Nothing Then
				Dim settings As New SettingsGhsCatalog With {.ApiUrl = Me.URL, .ApiKey = Me.APIKey, .Username = Me.Username, .Password = Me.Password}
				fCatalogFactory = New CatalogFactory(settings)
			End If
			If fCatalogFactory.Error.ErrorCode = ErrorKind.NoError Then
				For Each artikel As Artikel In fBestellijst
					If String.IsNullOrEmpty(artikel.InternArtikelnr) Then
						fNietBesteld.Add(artikel)
					Else
						Dim cartItemsCreateModel = New CartItemCreateModel With {.Quantity = CDbl(artikel.BestelAantal), .ProductId = artikel.InternArtikelnr}
						Dim addedCartItem = fCatalogFactory.CreateCartItem(cartItemsCreateModel)
						If addedCartItem Is Nothing OrElse addedCartItem.CartItem Is Nothing OrElse fCatalogFactory.Error.ErrorCode <> ErrorKind.NoError Then
							If fCatalogFactory.Error IsNot Nothing Then
								result.ErrorCode = fCatalogFactory.Error.ErrorCode
								result.ErrorMessage = fCatalogFactory.Error.ErrorMessage
							Else
								result.ErrorCode = "99"
								result.ErrorMessage = "Er is een onbekende fout opgetreden."
							End If
							fNietBesteld.Add(artikel)
						Else
							Dim item = fCatalogFactory.GetCartItemShipping(addedCartItem.CartItem.Id)
							cartItems.Add(addedCartItem.CartItem.Id, New Tuple(Of CartItemModel, List(Of ShippingInformationModel))(addedCartItem.CartItem, item))
						End If
					End If
				Next
				Dim leverMethode As DeliveryMethodKind = DeliveryMethodKind.Delivered
				If Me.LeverModus = LeverModi.Afhalen Then
					leverMethode = DeliveryMethodKind.TakeAway
				End If

				' Joins the reference and the remark. For example, "R1" and "spoed" give "R1 -
				' spoed", while an empty reference gives just "spoed".
				Dim ref As String = Me.Referentie
				If Not String.IsNullOrEmpty(ref) AndAlso Not String.IsNullOrEmpty(Me.Opmerking) Then
					ref &= " - "
				End If
				ref &= Me.Opmerking

				Dim cartItemsOnRouteModel As New List(Of CartItemOnRouteModel)

				' The route id follows the delivery mode: "N" is used for delivery and "A" for
				' pick-up.
				If leverMethode = DeliveryMethodKind.Delivered Then
					For Each item In cartItems.Values
						cartItemsOnRouteModel.Add(New CartItemOnRouteModel With {.CartItemId = item.Item1.Id, .Quantity = item.Item1.Quantity, .RouteId = "N"})
					Next
				Else
					For Each item In cartItems.Values
						cartItemsOnRouteModel.Add(New CartItemOnRouteModel With {.CartItemId = item.Item1.Id, .Quantity = item.Item1.Quantity, .RouteId = "A"})
					Next
				End If

				Dim orderModel As OrderResponseModel = fCatalogFactory.OrderCart(New OrderRequestModel With {.OrderReference = ref, .PaymentMethod = "1", .ItemsOnRoutes = cartItemsOnRouteModel})
				If fCatalogFactory.Error Is Nothing OrElse fCatalogFactory.Error.ErrorCode = ErrorKind.NoError Then
					If orderModel IsNot Nothing Then

						' The order number is taken from the text after the last "/". For example,
						' "orders/123" gives 123. An id without "/" yields 99999, and 99999 is
						' also passed as the fallback to FixDBNullInt.
						If Not String.IsNullOrEmpty(orderModel.PlacedOrder.Id) AndAlso orderModel.PlacedOrder.Id.Contains("/") Then
							fOrdernr = ConvertFunctions.FixDBNullInt(orderModel.PlacedOrder.Id.Substring(orderModel.PlacedOrder.Id.LastIndexOf("/") + 1), 99999)
						Else
							fOrdernr = 99999
						End If
						If fNietBesteld.Count > 0 Then
							Dim st As String = ""
							For Each artikel In fNietBesteld
								If Not String.IsNullOrEmpty(st) Then
									st &= vbCrLf
								End If
								st &= artikel.Artikelnr & " - " & artikel.Omschrijving
							Next
							EcMsgBox.Show(st, MsgBoxStyle.Exclamation, "Onderstaande artikelen zijn NIET besteld:")
						End If
					Else
						result.ErrorCode = "99"
						result.ErrorMessage = "Er is een fout opgetreden bij het bestellen."
					End If
				Else
					result.ErrorCode = fCatalogFactory.Error.ErrorCode
					result.ErrorMessage = fCatalogFactory.Error.ErrorMessage
				End If
			Else
				result.ErrorCode = fCatalogFactory.Error.ErrorCode
				result.ErrorMessage = fCatalogFactory.Error.ErrorMessage
			End If
		Else
			fOrdernr = 0
			result.ErrorMessage = "Geen artikelen gevonden om te bestellen."
		End If
		' Dropping the factory makes the next call build a new one from the current connection
		' properties.
		fCatalogFactory = Nothing
		Return result
	End Function

End Class

''' <summary>
''' IsOK is recomputed whenever ErrorCode or ErrorMessage is set. It is True only while both are
''' empty, so setting a message alone, as in the empty-list case, already marks the result as
''' failed.
''' </summary>
Public Class Result
	Private fErrorCode As String = ""
	Private fErrorMessage As String = ""
	Public Property IsOK As Boolean = True

	Public Property ErrorCode As String
		Get
			Return fErrorCode
		End Get
		Set(value As String)
			fErrorCode = value
			CheckIsOK()
		End Set
	End Property

	Public Property ErrorMessage As String
		Get
			Return fErrorMessage
		End Get
		Set(value As String)
			fErrorMessage = value
			CheckIsOK()
		End Set
	End Property

	Private Sub CheckIsOK()
		Me.IsOK = String.IsNullOrEmpty(Me.ErrorCode) AndAlso String.IsNullOrEmpty(Me.ErrorMessage)
	End Sub
End Class
