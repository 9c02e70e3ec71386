' Drives the Cartal Rijsbergen web service by posting hand-built XML documents and reading a
' token, cart id or success flag from each response. GetShopUri creates a fresh GUID SessionID for
' the browser URL, and the cart calls use whichever SessionID was set last. GetArtikelen
' authenticates, looks up the cart for that session, exports it and optionally clears it.
' OrderArtikelen first opens a new session itself through CreateCart, then adds the articles,
' looks up the cart id and sends the cart with a delivery date.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.Export
Imports System.Text
Imports System.Xml.XPath
Imports System.IO


Namespace Webshop
Public Class RijsbergenCartalWebshopSession
    Inherits AbstractWebshopSession

    ''' <summary>
    ''' Sent as the system parameter in the browser URL and as softwareId in the XML bodies.
    ''' </summary>
    Private SystemId As String = "Easywork"

    Private ReadOnly Property BaseURL As String
        Get
            Dim url As String = WebshopGegevens.wsv_URL
            If String.IsNullOrEmpty(url) Then
                url = "https://ax.fource.nl"
            End If
            url = url.TrimEnd("/")
            Return url
        End Get
    End Property

    Public Sub New(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal kenteken As String)
        MyBase.New(webshopGegevens, kenteken)
    End Sub

    Public Overrides Function GetShopNaam() As String
        Return "Cartal Rijsbergen webshop"
    End Function

    ''' <summary>
    ''' Each call generates a new GUID, so calling it again, as CreateCart does, starts a different
    ''' cart session. Credentials and kenteken are URL-escaped with null sent as empty; ref is a
    ''' fixed string and hideOrderButton is 1.
    ''' </summary>
    Public Overrides Function GetShopUri() As Uri
        SessionID = Guid.NewGuid.ToString

        Dim url = String.Format("{0}/garagesystems?system={1}&user={2}&pass={3}&sessionid={4}&ref={5}&kenteken={6}&hideOrderButton={7}",
                                Me.BaseURL, Me.SystemId, Uri.EscapeDataString(If(Me._webshopGegevens.wsv_Gebruikersnaam, "")), Uri.EscapeDataString(If(Me._webshopGegevens.wsv_Wachtwoord, "")), Me.SessionID, "Easy-work", Uri.EscapeDataString(If(Me._kenteken, "")), 1)
        Return New Uri(url)
    End Function

    Private Sub CreateCart()
        ' Fetches the session URL and discards the body; the request is needed only so the server
        ' opens a cart for the new SessionID.
        Dim request As Net.HttpWebRequest = Net.WebRequest.Create(Me.GetShopUri())
        request.Method = "GET"
        request.UserAgent = "King Kong browser"
        Using response As Net.WebResponse = request.GetResponse()
            Using reader As New StreamReader(response.GetResponseStream())
                reader.ReadToEnd()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A new token and cart id are fetched on every call. The cart is cleared only after it has
    ''' been exported, and the result of clearing is ignored.
    ''' </summary>
    Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Types.Artikel)

        Dim artikelen As List(Of Types.Artikel)
        Dim token As String = GetToken()
        Dim cartId As String = GetCartId(token)
        artikelen = ExportCart(token, cartId)

        If (ClearCart) Then
            ClearCartItems(token)
        End If

        Return artikelen
    End Function

    ''' <summary>
    ''' The credentials are XML-escaped before being placed in the body. The method returns the
    ''' first data/token text, or Nothing if there is none.
    ''' </summary>
    Private Function GetToken() As String
        Dim username = System.Security.SecurityElement.Escape(Me._webshopGegevens.wsv_Gebruikersnaam)
        Dim password = System.Security.SecurityElement.Escape(Me._webshopGegevens.wsv_Wachtwoord)

        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/authenticate")
        Dim xmlData As String = $"<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <params>
    <username>{username}</username>
    <password>{password}</password>
    <hash></hash>
    <softwareId>{Me.SystemId}</softwareId>
  </params>
</Cartal_Rijsbergen_Webservice>"

        Dim xmlResult = Me.PostXmlRequest(uri, xmlData)

        Using textReader As StringReader = New StringReader(xmlResult)
            Dim xmldoc As New XPathDocument(textReader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/Cartal_Rijsbergen_Webservice_response/data/token")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value
            End If
        End Using

        'geen token gevonden
        Return Nothing
    End Function

    ''' <summary>
    ''' The cart is looked up by softwareId and the current SessionID; Nothing is returned when the
    ''' response has no cartId, and interpolating Nothing later yields an empty element.
    ''' </summary>
    Private Function GetCartId(token As String) As String
        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/shoppingcart/getCartId")
        Dim xmlData As String = $"<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <authentication>
    <token>{token}</token>
  </authentication>
  <params>
    <softwareId>{Me.SystemId}</softwareId>
    <sessionId>{Me.SessionID}</sessionId>
  </params>
</Cartal_Rijsbergen_Webservice>"

        Dim xmlResult = Me.PostXmlRequest(uri, xmlData)

        Using textReader As StringReader = New StringReader(xmlResult)
            Dim xmldoc As New XPathDocument(textReader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/Cartal_Rijsbergen_Webservice_response/data/cartId")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value
            End If
        End Using

        'geen cartId gevonden
        Return Nothing

    End Function

    ''' <summary>
    ''' Parsing of the exported cart XML is left to
    ''' RijsbergenCartalWebshopFunctions.GetArtikelenFromXml.
    ''' </summary>
    Private Function ExportCart(token As String, cartId As String) As List(Of Types.Artikel)
        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/shoppingcart/exportCart")
        Dim xmlData As String = $"<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <authentication>
    <token>{token}</token>
  </authentication>
  <params>
    <cartId>{cartId}</cartId>
  </params>
</Cartal_Rijsbergen_Webservice>"

        Dim xmlResult = Me.PostXmlRequest(uri, xmlData)

        Return RijsbergenCartalWebshopFunctions.GetArtikelenFromXml(xmlResult)
    End Function

    ''' <summary>
    ''' Reference and remark are XML-escaped, while the delivery date is inserted as already
    ''' formatted. The method returns True only when the success element is exactly "1".
    ''' </summary>
    Private Function SendCart(token As String, cartId As String, orderReference As String, orderRemark As String, orderDeliveryDate As String) As Boolean
        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/shoppingcart/sendCart")
        Dim xmlData As String = $"<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <authentication>
    <token>{token}</token>
  </authentication>
  <params>
    <cartId>{cartId}</cartId>
    <orderReference>{System.Security.SecurityElement.Escape(orderReference)}</orderReference>
    <orderRemark>{System.Security.SecurityElement.Escape(orderRemark)}</orderRemark>
    <orderDeliveryDate>{orderDeliveryDate}</orderDeliveryDate>
    <awaitSalesIds />
  </params>
</Cartal_Rijsbergen_Webservice>"

        Dim xmlResult = Me.PostXmlRequest(uri, xmlData)

        Using textReader As StringReader = New StringReader(xmlResult)
            Dim xmldoc As New XPathDocument(textReader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/Cartal_Rijsbergen_Webservice_response/success")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value = "1"
            End If
        End Using

        'geen success property gevonden
        Return False
    End Function

    ''' <summary>
    ''' Identifies the cart by softwareId and sessionId rather than by cart id, and returns True
    ''' only when success is "1".
    ''' </summary>
    Private Function ClearCartItems(token As String) As Boolean
        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/shoppingcart/clearCart")
        Dim xmlData As String = $"<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <authentication>
    <token>{token}</token>
  </authentication>
  <params>
    <softwareId>{Me.SystemId}</softwareId>
    <sessionId>{Me.SessionID}</sessionId>
  </params>
</Cartal_Rijsbergen_Webservice>"

        Dim xmlResult = Me.PostXmlRequest(uri, xmlData)
        Using textReader As StringReader = New StringReader(xmlResult)
            Dim xmldoc As New XPathDocument(textReader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/Cartal_Rijsbergen_Webservice_response/success")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value = "1"
            End If
        End Using

        'geen success property gevonden
        Return False
    End Function

    ''' <summary>
    ''' Sorts each article into one of three line kinds: a supplier line id when RegelIdLeverancier
    ''' is set, otherwise a supplier number with group when both are decoded, otherwise the decoded
    ''' matchcode. For example, RegelIdLeverancier "7" with Aantal 2 gives a cartLine with id 7 and
    ''' quantity 2, whatever its decoded number is.
    ''' </summary>
    Private Function AddArticles(token As String, artikelen As List(Of Types.Artikel)) As Boolean
        Dim uri As New Uri($"{Me.BaseURL}/apis/webservice/shoppingcart/addArticles")
        Dim xmlData As New StringBuilder
        Dim xmlDataMatchcode As New StringBuilder
        Dim xmlDataSupplierArticle As New StringBuilder
        Dim xmlDataCartLine As New StringBuilder
        For Each artikel In artikelen
            Dim articleGroup = ""
            Dim supplierArticleNumber = ""
            Dim matchcode = ""
            ' The three strings start empty and are passed to DecodeArticlenumberSupplier; what
            ' they hold afterwards decides the line kind below.
            RijsbergenCartalWebshopFunctions.DecodeArticlenumberSupplier(artikel.InternArtikelnrLeverancier, articleGroup, supplierArticleNumber, matchcode)

            If Not String.IsNullOrEmpty(artikel.RegelIdLeverancier) Then
                'regel ID toegevoegd
                xmlDataCartLine.AppendFormat("
          <cartLine>
            <cartLineId>{0}</cartLineId>
            <quantity>{1}</quantity>
            <description />
            <cartLicensePlate>{2}</cartLicensePlate>
            <orderRowReference />
          </cartLine>", artikel.RegelIdLeverancier, artikel.Aantal, Me.GetKenteken())

            ElseIf Not String.IsNullOrEmpty(supplierArticleNumber) AndAlso Not String.IsNullOrEmpty(articleGroup) Then
                'artikelnummer
                xmlDataSupplierArticle.AppendFormat("
          <supplierArticleNumberLine>
            <supplierArticleNumber>{0}</supplierArticleNumber>
            <supplierArticleGroup>{1}</supplierArticleGroup>
            <quantity>{2}</quantity>
            <description />
            <cartLicensePlate>{3}</cartLicensePlate>
            <orderRowReference />
          </supplierArticleNumberLine>", supplierArticleNumber, articleGroup, artikel.Aantal, Me.GetKenteken())
            Else
                'matchcode
                xmlDataMatchcode.AppendFormat("
          <matchCodeLine>
            <matchCode>{0}</matchCode>
            <quantity>{1}</quantity>
            <description />
            <cartLicensePlate>{2}</cartLicensePlate>
            <orderRowReference />
          </matchCodeLine>", matchcode, artikel.Aantal, Me.GetKenteken())
            End If
        Next
        ' Each line kind is wrapped in its own container element; a kind with no articles is still
        ' sent as an empty element.
        xmlData.AppendFormat("<?xml version=""1.0""?>
<Cartal_Rijsbergen_Webservice>
  <authentication>
    <token>{0}</token>
  </authentication>
  <params>
    <softwareId>{1}</softwareId>
    <sessionId>{2}</sessionId>
    <cartLines>{3}</cartLines>
    <matchCodeLines>{4}</matchCodeLines>
    <supplierArticleNumberLines>{5}</supplierArticleNumberLines>
  </params>
</Cartal_Rijsbergen_Webservice>", token, Me.SystemId, Me.SessionID, xmlDataCartLine.ToString(), xmlDataMatchcode.ToString(), xmlDataSupplierArticle.ToString())

        Dim sXml = xmlData.ToString
        ' As in the other calls, only a success value of exactly "1" counts; a missing element
        ' gives False.
        Dim xmlResult = Me.PostXmlRequest(uri, sXml)
        Using textReader As StringReader = New StringReader(xmlResult)
            Dim xmldoc As New XPathDocument(textReader)
            Dim nav As XPathNavigator = xmldoc.CreateNavigator
            Dim nodeIter As XPathNodeIterator = nav.Select("/Cartal_Rijsbergen_Webservice_response/success")
            If nodeIter.MoveNext Then
                Return nodeIter.Current.Value = "1"
            End If
        End Using

        'geen success property gevonden
        Return False
    End Function

    ''' <summary>
    ''' Both ordering routes are reported as available, regardless of configuration.
    ''' </summary>
    Public Overrides Function KanDirectBestellen() As Boolean
        Return True
    End Function

    Public Overrides Function KanInDirectBestellen() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Without a levermethode the delivery date is tomorrow at 00:00; otherwise LeverdatumTijd is
    ''' used.
    ''' </summary>
    Public Overrides Function OrderArtikelen(ByVal artikelen As List(Of Types.Artikel), ByVal opmerking As String, levermethode As Types.Levermethode) As WebshopOrderResponse
        Dim date1 As Date? = If(levermethode Is Nothing, Date.Now.Date.AddDays(1), levermethode.LeverdatumTijd)

        ' Must come before GetToken and AddArticles: it replaces SessionID, so the articles land
        ' in a fresh cart that belongs to the new session.
        Me.CreateCart()

        Dim token = Me.GetToken()
        ' A failed add returns before the cart is sent, with no order number.
        If Not Me.AddArticles(token, artikelen) Then
            Return New WebshopOrderResponse(False, Nothing)
        End If
        ' The cart id is looked up after adding, for the same session the articles were added to.
        Dim cartId = Me.GetCartId(token)
        Dim deliveryDate = String.Format("{0:yyyy-MM-dd HH:mm}", date1)
        ' opmerking is sent as orderReference and the remark is empty; the response carries no
        ' order number.
        Dim result = Me.SendCart(token, cartId, opmerking, "", deliveryDate)

        'van deze cartal webshop hebben we dan geen ordernummer
        Return New WebshopOrderResponse(result, Nothing)
    End Function

    ''' <summary>
    ''' Offers seven delivery options, from today through six days ahead, each at 00:00 and none of
    ''' them pickup.
    ''' </summary>
    Public Overrides Function GetLevermethoden() As List(Of Types.Levermethode)
        Dim list As New List(Of Types.Levermethode)
        For i As Integer = 0 To 6
            list.Add(New Types.Levermethode With {
                .Afhalen = False,
                .LeverdatumTijd = Now.AddDays(i).Date
            })
        Next
        Return list
    End Function

    ''' <summary>
    ''' Returns the whole response body as a string and disposes the response; an HTTP error status
    ''' makes GetResponse throw a WebException, which is not caught here.
    ''' </summary>
    Private Function PostXmlRequest(uri As Uri, xmlData As String) As String
        Using response As Net.WebResponse = Me.GetWebResponse(uri, "POST", xmlData)
            Using dataStream As Stream = response.GetResponseStream()
                Using sr As New StreamReader(dataStream)
                    Return sr.ReadToEnd()
                End Using
            End Using
        End Using
    End Function


    ''' <summary>
    ''' ContentLength is the UTF-8 byte count, not the character count; for example "é" counts as 2
    ''' bytes. The caller owns the returned response and must dispose it.
    ''' </summary>
    Private Function GetWebResponse(uri As Uri, method As String, postData As String) As Net.WebResponse
        Dim request As Net.WebRequest = Net.WebRequest.Create(uri)
        request.Method = method
        Dim postDataByteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
        request.ContentType = "application/xml"
        request.ContentLength = postDataByteArray.Length
        Using dataStream As Stream = request.GetRequestStream()
            dataStream.Write(postDataByteArray, 0, postDataByteArray.Length)
        End Using
        Return request.GetResponse()
    End Function

End Class
End Namespace
