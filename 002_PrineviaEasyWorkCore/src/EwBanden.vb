' Holds a set of tyre search criteria and fetches matching tyres and the lookup lists that feed
' those criteria, either straight from a database or from a remote service. The connection mode is
' fixed by whichever SetConnection overload ran last. The connection-string overload routes every
' query through ExtSqlCommand with SQL text from resources, and the service overload through the
' SOAP proxy or an HTTP POST. For service queries the criteria travel as XML made by
' XmlSerializer, and the constructor taking xml rebuilds them from such text. Each lookup comes as
' a pair: a Datatable method chooses the source, and a list method copies one named column into a
' BindingList.
Imports Prinevia.QuickORM
Imports System.Xml.Serialization
Imports System.IO
Imports System.Net
Imports Prinevia.Common
Imports System.Collections.Specialized
Imports System.ComponentModel

Public Class EwBanden
    Const MIN_BREEDTE As Integer = 100
    Const MIN_VERHOUDING As Integer = 10
    Const MIN_DIAMETER As Integer = 1

    Private m_connString As String
    ''' <summary>
    ''' True after the service SetConnection overload and False after the connection-string one;
    ''' every fetch method branches on it, and GetBanden returns Nothing while it is False.
    ''' </summary>
    Private m_useWebservice As Boolean
    ''' <summary>
    ''' SOAP proxy created by the service SetConnection; the connection-string overload leaves an
    ''' existing proxy in place but stops using it.
    ''' </summary>
    Private m_wsBandenInterface As wsBandenInterface.BandenInterface
    Private m_jsonBandenInterface As String
    ''' <summary>
    ''' Service credentials kept only in private fields, so ToXMLString never writes them; GetBanden
    ''' and GetBandenAsObjects send all four, while the lookup calls send only the app ID and
    ''' secret.
    ''' </summary>
    Private m_AppID As Integer
    Private m_AppSecret As String
    Private m_UserName As String
    Private m_UserPassword As String
    ''' <summary>
    ''' Created only by the connection-string SetConnection; PrepareAfbeelding reads its supplier
    ''' number and login.
    ''' </summary>
    Private m_Leverancier_InterSprint As WebserviceLeveranciers

    'Searchfields
    Public Enum RunFlatTyreFilter
        AlleBanden = -1
        GeenRunFlatTyre = 0
        AlleenRunFlatTyre = 1
    End Enum

    Public Enum NettoPrijzenOpties
        GeenNettoPrijzen = 0
        NettoPrijzenBijEigenVoorraad = 1
        NettoPrijzenBijEigenVoorraadOfAndereLeveranciers = 3
        NettoPrijzenAltijd = 4
    End Enum

    Public Enum KlantModes
        GeenKlantMode = 0
        DefaultKlantMode = 1
    End Enum

    ''' <summary>
    ''' Set to True by every tracked setter when its value actually changes, and never cleared here.
    ''' Fields written directly, as in the xml constructor, ParseVoorraadLeveranciersString or
    ''' SetConnection, leave it untouched.
    ''' </summary>
    Property IsDirty As Boolean = False
    Private m_klantnr As Integer
    Public Property Klantnr As Integer
        Get
            Return m_klantnr
        End Get
        Set(value As Integer)
            If m_klantnr <> value Then
                m_klantnr = value
                IsDirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain auto-property: unlike the other criteria it never raises IsDirty; ParseFilialenString
    ''' fills it.
    ''' </summary>
    Public Property Filialen As Integer()
    Private m_breedte As Integer = 0
    Public Property Breedte As Integer
        Get
            Return m_breedte
        End Get
        Set(value As Integer)
            If m_breedte <> value Then
                m_breedte = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_verhouding As Integer = 0
    Public Property Verhouding As Integer
        Get
            Return m_verhouding
        End Get
        Set(value As Integer)
            If m_verhouding <> value Then
                m_verhouding = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_diameter As Integer = 0
    Public Property Diameter As Integer
        Get
            Return m_diameter
        End Get
        Set(value As Integer)
            If m_diameter <> value Then
                m_diameter = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_snelheidsAanduiding As String = String.Empty
    ''' <summary>
    ''' VB string comparison treats Nothing and an empty string as equal, so replacing the default
    ''' empty string with Nothing neither stores it nor flags IsDirty; the same holds for the other
    ''' string properties.
    ''' </summary>
    Public Property SnelheidsAanduiding As String
        Get
            Return m_snelheidsAanduiding
        End Get
        Set(value As String)
            If m_snelheidsAanduiding <> value Then
                m_snelheidsAanduiding = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_fabrikant As String = String.Empty
    Public Property Fabrikant As String
        Get
            Return m_fabrikant
        End Get
        Set(value As String)
            If m_fabrikant <> value Then
                m_fabrikant = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_categorie As String = String.Empty
    Public Property Categorie As String
        Get
            Return m_categorie
        End Get
        Set(value As String)
            If m_categorie <> value Then
                m_categorie = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_RunFlatTyre As RunFlatTyreFilter = RunFlatTyreFilter.AlleBanden
    Public Property RunFlatTyre As RunFlatTyreFilter
        Get
            Return m_RunFlatTyre
        End Get
        Set(value As RunFlatTyreFilter)
            If m_RunFlatTyre <> value Then
                m_RunFlatTyre = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_nettoPrijzenOptie As NettoPrijzenOpties
    Public Property NettoPrijzenOptie As NettoPrijzenOpties
        Get
            Return m_nettoPrijzenOptie
        End Get
        Set(value As NettoPrijzenOpties)
            If m_nettoPrijzenOptie <> value Then
                m_nettoPrijzenOptie = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_maxNettoPrijzenAantal As Integer
    Public Property MaxNettoPrijzenAantal As Integer
        Get
            Return m_maxNettoPrijzenAantal
        End Get
        Set(value As Integer)
            If m_maxNettoPrijzenAantal <> value Then
                m_maxNettoPrijzenAantal = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_maxBandenAantal As Integer
    Public Property MaxBandenAantal As Integer
        Get
            Return m_maxBandenAantal
        End Get
        Set(value As Integer)
            If m_maxBandenAantal <> value Then
                m_maxBandenAantal = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_BandenAantalAanvraag As Integer = 1
    Public Property BandenAantalAanvraag As Integer
        Get
            Return m_BandenAantalAanvraag
        End Get
        Set(value As Integer)
            ' Only ever grows: a value is stored only when it is above the current one. Starting
            ' from 1, setting 4 stores 4, and a later 2 is ignored, leaving 4 and no new dirty
            ' flag.
            If m_BandenAantalAanvraag < value Then
                m_BandenAantalAanvraag = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_voorraadLeveranciers As Integer()
    Public Property VoorraadLeveranciers As Integer()
        Get
            Return m_voorraadLeveranciers
        End Get
        Set(value As Integer())
            ' With no array yet, any assignment is stored and flags IsDirty; afterwards, a new
            ' array with the same numbers in the same order, such as {3,5} over {3,5}, changes
            ' nothing. Assigning Nothing over an existing array throws, as SequenceEqual rejects a
            ' null second sequence.
            If m_voorraadLeveranciers Is Nothing OrElse Not m_voorraadLeveranciers.SequenceEqual(value) Then
                m_voorraadLeveranciers = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_webserviceURL As String
    Public Property WebserviceURL As String
        Get
            Return m_webserviceURL
        End Get
        Set(value As String)
            If m_webserviceURL <> value Then
                m_webserviceURL = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_alleenBandenMetVoorraad As Boolean
    Public Property AlleenBandenMetVoorraad As Boolean
        Get
            Return m_alleenBandenMetVoorraad
        End Get
        Set(value As Boolean)
            If m_alleenBandenMetVoorraad <> value Then
                m_alleenBandenMetVoorraad = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_SorteerVolgorde As String
    Public Property SorteerVolgorde As String
        Get
            Return m_SorteerVolgorde
        End Get
        Set(value As String)
            If m_SorteerVolgorde <> value Then
                m_SorteerVolgorde = value
                IsDirty = True
            End If
        End Set
    End Property
    Private m_KlantMode As KlantModes
    Public Property KlantMode As KlantModes
        Get
            Return m_KlantMode
        End Get
        Set(value As KlantModes)
            If m_KlantMode <> value Then
                m_KlantMode = value
                IsDirty = True
            End If
        End Set
    End Property

    Private m_BandenMaat As String
    Public Property BandenMaat As String
        Get
            Return m_BandenMaat
        End Get
        Set(value As String)
            If m_BandenMaat <> value Then
                m_BandenMaat = value
                IsDirty = True
            End If
        End Set
    End Property

    Private m_grossier As Integer
    Public Property Grossier As Integer
        Get
            Return m_grossier
        End Get
        Set(value As Integer)
            If m_grossier <> value Then
                m_grossier = value
                IsDirty = True
            End If
        End Set
    End Property

    Private m_leverFiliaal As Integer
    Public Property LeverFiliaal As Integer
        Get
            Return m_leverFiliaal
        End Get
        Set(value As Integer)
            If m_leverFiliaal <> value Then
                m_leverFiliaal = value
                IsDirty = True
            End If
        End Set
    End Property

    Private m_metArtikelInfoXml As Boolean
    Public Property MetArtikelInfoXml As Boolean
        Get
            Return m_metArtikelInfoXml
        End Get
        Set(value As Boolean)
            If m_metArtikelInfoXml <> value Then
                m_metArtikelInfoXml = value
                IsDirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used by CreateFromXML for empty input; the result has no connection set, so m_useWebservice
    ''' is False and m_connString is Nothing.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Sub New(connString As String)
        MyBase.New
        Me.SetConnection(connString)
        m_useWebservice = False
    End Sub

    ''' <summary>
    ''' Sets the database connection first, then takes the search criteria from XML such as
    ''' ToXMLString produces. The fields are copied directly, bypassing the setters, so IsDirty
    ''' stays False and the grow-only rule of BandenAantalAanvraag does not apply. WebserviceURL and
    ''' IsDirty from the XML are not copied.
    ''' </summary>
    Public Sub New(connString As String, xml As String)
        MyBase.New
        Me.SetConnection(connString)
        ' Empty or null xml yields default criteria, for example BandenAantalAanvraag 1 and
        ' RunFlatTyre AlleBanden.
        Dim src As EwBanden = CreateFromXML(xml)
        m_klantnr = src.m_klantnr
        Filialen = src.Filialen
        m_breedte = src.m_breedte
        m_verhouding = src.m_verhouding
        m_diameter = src.m_diameter
        m_snelheidsAanduiding = src.m_snelheidsAanduiding
        m_fabrikant = src.m_fabrikant
        m_categorie = src.m_categorie
        m_RunFlatTyre = src.m_RunFlatTyre
        m_nettoPrijzenOptie = src.m_nettoPrijzenOptie
        m_maxNettoPrijzenAantal = src.m_maxNettoPrijzenAantal
        m_maxBandenAantal = src.m_maxBandenAantal
        m_BandenAantalAanvraag = src.m_BandenAantalAanvraag
        m_voorraadLeveranciers = src.m_voorraadLeveranciers
        m_alleenBandenMetVoorraad = src.m_alleenBandenMetVoorraad
        m_SorteerVolgorde = src.m_SorteerVolgorde
        m_KlantMode = src.m_KlantMode
        m_BandenMaat = src.m_BandenMaat
        m_grossier = src.m_grossier
        m_leverFiliaal = src.m_leverFiliaal
        m_metArtikelInfoXml = src.m_metArtikelInfoXml
    End Sub

    ''' <summary>
    ''' Service mode: m_connString and m_Leverancier_InterSprint are not set by this constructor.
    ''' </summary>
    Public Sub New(appID As Integer, appSecret As String, userName As String, userPassword As String, webServiceURL As String)
        MyBase.New
        Me.SetConnection(appID, appSecret, userName, userPassword, webServiceURL)
    End Sub

    ''' <summary>
    ''' Returns the first row of the customer query for the current m_klantnr, always against the
    ''' database, whatever the mode.
    ''' </summary>
    Private Function GetKlantGegevens() As DataRow
        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetKlantGegevens, False, m_connString)
        cmd.AddSqlParameter("@klantnr", m_klantnr)
        Return cmd.GetFirstDataRow
    End Function


    ''' <summary>
    ''' XmlSerializer writes every public read/write property, IsDirty and WebserviceURL included,
    ''' but none of the private credential fields. This string is the criteria payload that
    ''' GetBanden and GetBandenAsObjects send to the service.
    ''' </summary>
    Private Function ToXMLString() As String

        Using writer As StringWriter = New StringWriter()
            Dim bandenXml As XmlSerializer = New XmlSerializer(GetType(EwBanden))
            bandenXml.Serialize(writer, Me)
            Return writer.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Turns an image reference into an encrypted, URL-ready string. For the InterSprint supplier
    ''' the reference is bundled with that supplier's login, so image a.jpg becomes
    ''' INTERSPRINT^a.jpg^user^pass before encryption. Any other supplier number encrypts the bare
    ''' reference.
    ''' </summary>
    Private Function PrepareAfbeelding(afbeelding As String, leverancierNr As Integer) As String
        If leverancierNr = m_Leverancier_InterSprint.LeveranciersNr Then
            Return Prinevia.Common.CryptoFunctions.EncryptToUrl(String.Format("INTERSPRINT^{0}^{1}^{2}", afbeelding, m_Leverancier_InterSprint.Gebruikersnaam, m_Leverancier_InterSprint.Wachtwoord))
        End If

        Return Prinevia.Common.CryptoFunctions.EncryptToUrl(afbeelding)
    End Function

    ''' <summary>
    ''' Builds criteria from XML. Null or empty text gives a fresh default instance instead of
    ''' failing, while malformed XML makes Deserialize throw an InvalidOperationException.
    ''' </summary>
    Public Shared Function CreateFromXML(xmlText As String) As EwBanden
        If String.IsNullOrEmpty(xmlText) Then Return New EwBanden
        Dim serializer As New XmlSerializer(GetType(EwBanden))
        Using reader As New StringReader(xmlText)
            Return DirectCast(serializer.Deserialize(reader), EwBanden)
        End Using
    End Function

    ''' <summary>
    ''' Switches to database mode; the URL is cleared through its field, so IsDirty is not raised.
    ''' </summary>
    Public Sub SetConnection(connString As String)
        m_connString = connString
        m_useWebservice = False
        m_webserviceURL = String.Empty
        ' Loads the InterSprint supplier settings over the same connection for later use by
        ' PrepareAfbeelding.
        m_Leverancier_InterSprint = New WebserviceLeveranciers(m_connString, 0, WebserviceLeveranciers.WEBSERVICELEVERANCIERS.Intersprint)

    End Sub

    ''' <summary>
    ''' Switches to service mode and stores the credentials for every later call. The URL is written
    ''' to the field, not the property, so IsDirty is not raised; the database connection string is
    ''' kept but no longer used.
    ''' </summary>
    Public Sub SetConnection(appID As Integer, appSecret As String, userName As String, userPassword As String, webServiceURL As String)
        m_webserviceURL = webServiceURL
        m_AppID = appID
        m_AppSecret = appSecret
        m_UserName = userName
        m_UserPassword = userPassword
        ' The SOAP proxy gets the same URL that GetBandenAsObjects rewrites to an ashx address for
        ' its HTTP POST.
        m_wsBandenInterface = New wsBandenInterface.BandenInterface With {.Url = m_webserviceURL}
        m_useWebservice = True
    End Sub

    ''' <summary>
    ''' Splits a comma-separated list and stores it in Filialen. Conversion.Val reads each piece's
    ''' leading number and gives 0 when there is none, so "1, 3,x" becomes {1, 3, 0} and an empty
    ''' string becomes {0}; a Nothing argument throws.
    ''' </summary>
    Public Sub ParseFilialenString(filialen As String)
        Dim words = filialen.Split(New Char() {","c})
        Dim filialenLng = New Integer(words.Length - 1) {}
        For i As Integer = 0 To filialenLng.Length - 1
            ' Val returns a Double, and storing it into the Integer array rounds it, so "2.6"
            ' becomes 3.
            filialenLng(i) = Conversion.Val(words(i))
        Next

        Me.Filialen = filialenLng
    End Sub

    ''' <summary>
    ''' Parses the same way as ParseFilialenString, but writes the array to the field directly,
    ''' skipping the setter's comparison and leaving IsDirty unchanged.
    ''' </summary>
    Public Sub ParseVoorraadLeveranciersString(leveranciers As String)
        Dim words = leveranciers.Split(New Char() {","c})
        Dim leverLng = New Integer(words.Length - 1) {}
        For i As Integer = 0 To leverLng.Length - 1
            leverLng(i) = Conversion.Val(words(i))
        Next

        Me.m_voorraadLeveranciers = leverLng
    End Sub
    ''' <summary>
    ''' Service mode sends the serialized criteria and returns the first table of the decompressed
    ''' result, or an empty table when decompression yields Nothing. In database mode it returns
    ''' Nothing, so callers must check for it.
    ''' </summary>
    Public Function GetBanden() As DataTable
        If m_useWebservice Then
            Dim dataset As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetBandenEx(m_AppID, m_AppSecret, m_UserName, m_UserPassword, Me.ToXMLString()))
            If dataset IsNot Nothing Then Return dataset.Tables(0)
            Return New DataTable()
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Only the service path fills the list; in database mode it is always empty. Any failure in
    ''' the call, decompression or deserialization is passed on to the caller.
    ''' </summary>
    Public Function GetBandenAsObjects() As List(Of EwBand)
        Dim banden = New List(Of EwBand)

        If m_useWebservice Then

            Try
                Using client As WebClient = New WebClient()
                    ' Add a basic HTTP-POST parameters to send to the service
                    ' NOTE: These aren't upload files.  Just basic form values you
                    '       might post to a web page
                    Dim stringPars = New NameValueCollection()
                    stringPars.Add("appid", m_AppID.ToString())
                    stringPars.Add("appsecret", m_AppSecret)
                    stringPars.Add("username", m_UserName)
                    stringPars.Add("password", m_UserPassword)
                    stringPars.Add("xml", Me.ToXMLString())

                    ' Call the Web service and get the byte array response back
                    Dim response As String = Common.ZipFunctions.DecompressString(client.UploadValues(m_webserviceURL.Replace("asmx", "ashx"), "POST", stringPars))

                    Dim xmlError As String = Nothing
                    ' Feed the response into the deserializer and create the object from XML
                    banden = Common.SerializationFunctions.DeserializeXML(Of List(Of EwBand))(response, xmlError)

                End Using

            Catch ex As Exception
                Dim msg As String = ex.Message
                Throw
            End Try

        End If

        Return banden

    End Function

    ''' <summary>
    ''' Service mode returns the first table of the decompressed reply as is, while database mode
    ''' runs the width query with MIN_BREEDTE. The other Datatable methods below follow the same two
    ''' paths.
    ''' </summary>
    Public Function GetAlleBreedtesDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleBreedtes(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetBreedtes, False, m_connString)
        cmd.AddSqlParameter("@min_breedte", MIN_BREEDTE)
        Return cmd.GetDataTable
    End Function

    ''' <summary>
    ''' Copies the Breedte column of each row, in row order, into a list suited to data binding; a
    ''' DBNull or non-numeric value throws during the conversion.
    ''' </summary>
    Public Function GetAlleBreedtes() As BindingList(Of Integer)
        Dim breedteList As BindingList(Of Integer) = New BindingList(Of Integer)
        Dim dt As DataTable = Me.GetAlleBreedtesDatatable()
        For Each row As DataRow In dt.Rows
            Dim num As Integer = CType(row("Breedte"), Integer)
            breedteList.Add(num)
        Next

        Return breedteList
    End Function

    Public Function GetAlleVerhoudingenDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleVerhoudingen(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetVerhoudingen, False, m_connString)
        cmd.AddSqlParameter("@min_verhouding", MIN_VERHOUDING)
        Return cmd.GetDataTable
    End Function

    Public Function GetAlleVerhoudingen() As BindingList(Of Integer)
        Dim verhoudingList As BindingList(Of Integer) = New BindingList(Of Integer)
        Dim dt As DataTable = Me.GetAlleVerhoudingenDatatable()
        For Each row As DataRow In dt.Rows
            Dim num As Integer = CType(row("Verhouding"), Integer)
            verhoudingList.Add(num)
        Next

        Return verhoudingList
    End Function

    Public Function GetAlleDiametersDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleDiameters(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetDiameters, False, m_connString)
        cmd.AddSqlParameter("@min_diameter", MIN_DIAMETER)
        Return cmd.GetDataTable
    End Function

    Public Function GetAlleDiameters() As BindingList(Of Integer)
        Dim diameterList As BindingList(Of Integer) = New BindingList(Of Integer)
        Dim dt As DataTable = Me.GetAlleDiametersDatatable()
        For Each row As DataRow In dt.Rows
            Dim num As Integer = CType(row("Diameter"), Integer)
            diameterList.Add(num)
        Next

        Return diameterList
    End Function

    Public Function GetAlleSnelheidsaanduidingenDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleSnelheidsaanduidingen(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        ' No lower bound is passed for speed ratings, manufacturers or categories, unlike the
        ' numeric lookups.
        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetSnelheidsaanduidingen, False, m_connString)
        Return cmd.GetDataTable
    End Function

    Public Function GetAlleSnelheidsaanduidingen() As BindingList(Of String)
        Dim SnelheidsaanduidingList As BindingList(Of String) = New BindingList(Of String)
        Dim dt As DataTable = Me.GetAlleSnelheidsaanduidingenDatatable()
        For Each row As DataRow In dt.Rows
            ' CType to String throws on a DBNull value, so one null rating in the table fails the
            ' whole list; the same holds for the manufacturer and category lists.
            Dim str As String = CType(row("SnelheidsAanduiding"), String)
            SnelheidsaanduidingList.Add(str)
        Next

        Return SnelheidsaanduidingList
    End Function

    Public Function GetAlleFabrikantenDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleFabrikanten(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetFabrikanten, False, m_connString)
        Return cmd.GetDataTable
    End Function

    Public Function GetAlleFabrikanten() As BindingList(Of String)
        Dim FabrikantList As BindingList(Of String) = New BindingList(Of String)
        Dim dt As DataTable = Me.GetAlleFabrikantenDatatable()
        For Each row As DataRow In dt.Rows
            Dim str As String = CType(row("Fabrikant"), String)
            FabrikantList.Add(str)
        Next

        Return FabrikantList
    End Function


    Public Function GetAlleCategorienDatatable() As DataTable
        If (m_useWebservice) Then
            Dim ds As DataSet = Common.ZipFunctions.DecompressDataset(m_wsBandenInterface.GetAlleCategorien(m_AppID, m_AppSecret))
            Return ds.Tables(0)
        End If

        Dim cmd As ExtSqlCommand = New ExtSqlCommand(My.Resources.BandenSql.GetCategorien, False, m_connString)
        Return cmd.GetDataTable
    End Function

    Public Function GetAlleCategorien() As BindingList(Of String)
        Dim CategorieList As BindingList(Of String) = New BindingList(Of String)
        Dim dt As DataTable = Me.GetAlleCategorienDatatable()
        For Each row As DataRow In dt.Rows
            Dim str As String = CType(row("Categorie"), String)
            CategorieList.Add(str)
        Next

        Return CategorieList
    End Function
End Class
