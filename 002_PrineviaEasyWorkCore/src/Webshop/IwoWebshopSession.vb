' Connects to a parts catalog through a CatalogInterface service proxy. GetShopUri builds a
' semicolon-separated option string with the stored credentials and an optional kenteken, asks the
' service for a catalog URL and appends it to the webshop base URL. GetArtikelen later reads the
' basket for the current SessionID as a DataSet, maps each row to an Artikel and can clear the
' basket afterwards.
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.EasyCore

Namespace Webshop
Public Class IwoWebshopSession
    Inherits AbstractWebshopSession

    ''' <summary>
    ''' _appId and _appSecret identify the application on every CatalogInterface call; _catalog
    ''' selects which catalog GetCatalogURL returns a URL for.
    ''' </summary>
    Private _ci As New wsCatalogInterface.CatalogInterface
    Private _appId As Integer = 0
    Private _appSecret As String = "YOUR_APP_SECRET"
    Private _catalog As String = "PARTSBASE"

    Public Sub New(ByVal webshopGegevens As DboWebshopVastGegRow, ByVal kenteken As String)
        MyBase.New(webshopGegevens, kenteken)
    End Sub

    Public Overrides Function GetArtikelen(Optional ClearCart As Boolean = True) As List(Of Types.Artikel)
        Dim artikelen As New List(Of Types.Artikel)
        Dim dst As DataSet = _ci.GetBasket(_appId, _appSecret, SessionID)
        ' Only the first table of the basket DataSet is read, and each column name must exist
        ' exactly or the DataRow indexer throws.
        For Each rij As DataRow In dst.Tables(0).Rows
            Dim artikel As New Types.Artikel
            With artikel
                .Artikelnr = rij("Artikelnummer")
                .Omschrijving = rij("Omschrijving")
                .Aantal = EigenValDec(rij("Aantal"))
                .Brutoprijs = EigenValDec(rij("Bruto"))
                .Nettoprijs = EigenValDec(rij("Netto"))
            End With
            artikelen.Add(artikel)
        Next
        'Wis de cart voor de volgende sessie (voor zover gewenst).
        If ClearCart = True Then
            ' Clearing runs only after all rows are mapped, so an exception while mapping leaves
            ' the basket intact.
            _ci.ClearBasket(_appId, _appSecret, SessionID)
        End If
        Return artikelen
    End Function

    Public Overrides Function GetShopNaam() As String
        Return "IWO (Ik wil onderdelen)"
    End Function

    Public Overrides Function GetShopUri() As Uri
        'Bouw de geparametriseerde url op.
        Dim url As String = "multipleItems=true;" & _
            "language=nl;" & _
            "returnurl=http://response/?ubid=_ubid_;" & _
            "itemselect=true;" & _
            "articleImagePopup=false;" & _
            "mgusr={username};" & _
            "mgpwd={password};"
        ' With a kenteken the whole option string is rebuilt with an extra car entry, and {car} is
        ' filled before the credential placeholders.
        If Not String.IsNullOrEmpty(_kenteken) Then
            url = "multipleItems=true;" & _
                "language=nl;" & _
                "returnurl=http://response/?ubid=_ubid_;" & _
                "itemselect=true;" & _
                "articleImagePopup=false;" & _
                "car={car};" & _
                "mgusr={username};" & _
                "mgpwd={password};"
            url = url.Replace("{car}", _kenteken)
        End If
        url = url.Replace("{username}", _webshopGegevens.wsv_Gebruikersnaam)
        url = url.Replace("{password}", _webshopGegevens.wsv_Wachtwoord)
        ' The password is masked in the debug output; only kenteken and user name appear in clear
        ' text.
        Common.Diagnostics.DebugWriter.Instance.WriteLine("IwoWebshopSession.GetShopUri : [{0}] [{1}] [{2}]", _kenteken, _webshopGegevens.wsv_Gebruikersnaam, "*****")

        'Haal de url op voor de gevraagde catalogus.
        Dim catalogurl As String = _ci.GetCatalogURL(_appId, _appSecret, _catalog, url)

        'Bouw de URI.
        If Not _webshopUrl.EndsWith("/") Then
            ' Ensures exactly one slash between base URL and catalog path; this also changes the
            ' stored _webshopUrl for later calls.
            _webshopUrl += "/"
        End If
        Return New Uri(_webshopUrl & catalogurl)
    End Function

    Public Overloads Overrides Function GetSessionElementId() As String
        Return "_UID_"
    End Function

End Class
End Namespace
