Imports Prinevia.EasyCore.Types
Imports System.Xml.Linq
Imports System.IO
Imports Prinevia.Common.ConvertFunctions
Namespace Webshop
	Public Class RijsbergenCartalWebshopFunctions
		''' <summary>
		''' Returns the text of the first element with this name at any depth under the given
		''' element, or Nothing when there is none, so callers can treat a missing element and an
		''' empty one alike with String.IsNullOrEmpty.
		''' </summary>
		Private Shared Function GetStringFromXml(ByVal element As XElement, ByVal elementName As String) As String
			Dim el As XElement = element.Descendants(elementName).FirstOrDefault()
			Return If(el Is Nothing, Nothing, el.Value)
		End Function

		''' <summary>
		''' Uses the same lookup as GetStringFromXml, but yields 0 both when the element is absent
		''' and when its text is not numeric, so "12" becomes 12 and "ABC" becomes 0.
		''' </summary>
		Private Shared Function GetIntegerFromXml(ByVal element As XElement, ByVal elementName As String) As Integer
			Dim el As XElement = element.Descendants(elementName).FirstOrDefault()
			Return If(el Is Nothing, 0, If(Not IsNumeric(el.Value), 0, CInt(el.Value)))
		End Function

		''' <summary>
		''' Builds one Artikel per item element under the response, data and items path;
		''' XDocument.Load throws if the string is not well-formed XML.
		''' </summary>
		Public Shared Function GetArtikelenFromXml(ByVal xmlResponse As String) As List(Of Artikel)

			Dim artikelen As New List(Of Artikel)

			Using sr As New StringReader(xmlResponse)
				For Each item As XElement In XDocument.Load(sr).Descendants("Cartal_Rijsbergen_Webservice_response").Descendants("data").Descendants("items").Descendants("item")
					Dim artikel As New Artikel

					artikel.Artikelnr = GetStringFromXml(item, "matchCode")
					' Packs group, article number and match code into one value so that
					' DecodeArticlenumberSupplier can split them apart again later.
					artikel.InternArtikelnrLeverancier = EncodeArticlenumberSupplier(GetStringFromXml(item, "supplierArticleGroup"), GetStringFromXml(item, "supplierArticleNumber"), GetStringFromXml(item, "matchCode"))
					artikel.RegelIdLeverancier = GetStringFromXml(item, "cartLineId")
					artikel.Artikelgroep = GetIntegerFromXml(item, "supplierArticleGroup")
					artikel.Omschrijving = GetStringFromXml(item, "description")
					Dim quantity As String = GetStringFromXml(item, "quantity")
					' Quantity and prices are assigned only when their element has text; otherwise
					' the Artikel keeps whatever value it starts with.
					If Not String.IsNullOrEmpty(quantity) Then artikel.Aantal = EigenValDec(quantity)
					Dim bruto As String = GetStringFromXml(item, "advicePrice")
					If Not String.IsNullOrEmpty(bruto) Then artikel.Brutoprijs = EigenValDec(bruto)
					Dim netto As String = GetStringFromXml(item, "salesPrice")
					If Not String.IsNullOrEmpty(netto) Then artikel.Nettoprijs = EigenValDec(netto)

					For Each tireInfo As XElement In item.Descendants("tyreInfo").Descendants("environment")
						Dim grip As String = GetStringFromXml(tireInfo, "grip")
						Dim fuelEfficiency As String = GetStringFromXml(tireInfo, "fuelEfficiency")
						Dim noiceLevel As String = GetStringFromXml(tireInfo, "noiceLevel")
						Dim noiceWave As String = GetStringFromXml(tireInfo, "noiceWave")
						' A label line is added only when all four values are present. Each
						' environment element adds its own line, in the order fuel efficiency,
						' grip, noise level, noise wave.
						If (Not String.IsNullOrEmpty(grip)) AndAlso (Not String.IsNullOrEmpty(fuelEfficiency)) AndAlso (Not String.IsNullOrEmpty(noiceLevel)) AndAlso (Not String.IsNullOrEmpty(noiceWave)) Then
							artikel.Tekstregels.Add(String.Format("Bandenlabel: {0}-{1}-{2}-{3}", fuelEfficiency, grip, noiceLevel, noiceWave))
						End If
					Next

					artikelen.Add(artikel)
				Next
			End Using

			Return artikelen
		End Function
		''' <summary>
		''' Example: group "12", number "A7" and code "X" give
		''' "12&lt;grp-art-mtc&gt;A7&lt;grp-art-mtc&gt;X". When the code is present but the group or
		''' the number is empty, the bare code is returned.
		''' </summary>
		Shared Function EncodeArticlenumberSupplier(ByVal supplierArticleGroup As String, ByVal supplierArticleNumber As String, ByVal matchCode As String) As String
			If Not String.IsNullOrEmpty(matchCode) AndAlso (String.IsNullOrEmpty(supplierArticleGroup) OrElse String.IsNullOrEmpty(supplierArticleNumber)) Then
				Return matchCode
			End If
			Return String.Format("{0}<grp-art-mtc>{1}<grp-art-mtc>{2}", supplierArticleGroup, supplierArticleNumber, matchCode)
		End Function

		''' <summary>
		''' Empty parts are dropped by the split. Three parts fill all three outputs. Two parts
		''' leave the match code empty, which happens when an encoded value ends in the separator.
		''' One part is taken as a bare match code. For null or empty input the ByRef arguments are
		''' left unchanged.
		''' </summary>
		Shared Sub DecodeArticlenumberSupplier(ByVal ewSupplierArticlenumber As String, ByRef supplierArticleGroup As String, ByRef supplierArticleNumber As String, ByRef matchCode As String)
			If Not String.IsNullOrEmpty(ewSupplierArticlenumber) Then
				Dim splittedItems As String() = ewSupplierArticlenumber.Split(New String() {"<grp-art-mtc>"}, StringSplitOptions.RemoveEmptyEntries)
				If splittedItems.Count() > 2 Then
					supplierArticleGroup = splittedItems(0)
					supplierArticleNumber = splittedItems(1)
					matchCode = splittedItems(2)
				ElseIf splittedItems.Count() > 1 Then
					supplierArticleGroup = splittedItems(0)
					supplierArticleNumber = splittedItems(1)
					matchCode = String.Empty
				Else
					supplierArticleGroup = String.Empty
					supplierArticleNumber = String.Empty
					matchCode = ewSupplierArticlenumber
				End If
			End If
		End Sub

	End Class
End Namespace
