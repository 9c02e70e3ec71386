' Returns a DataTable of Banden rows that match the filter properties, and the distinct values for
' each filter field as DataTables or BindingLists. Which SetConnection overload ran last picks the
' data source: the connection-string overload sends every query to SQL through ExtSqlCommand, and
' the credentials overload sends it to a BandenInterface web service whose compressed DataSets
' ZipLib unpacks. In database mode, GetBanden adds per-branch and per-supplier stock columns to a
' SQL resource template. It can then fill a NettoPrijs column through EwKorting, sort the rows,
' and rewrite image values through PrepareAfbeelding. Set the filter properties before calling
' GetBanden. When no order is given, GetBanden writes its generated order back into
' SorteerVolgorde.
Imports System.ComponentModel
Imports Prinevia.EasyWork.Business
Imports Prinevia.EasyWork.Core.wsBandenInterface
Imports Prinevia.Generic
Imports Prinevia.QuickORM

Public Class EwBanden_old

    Private Const MIN_BREEDTE = 100
    Private Const MIN_VERHOUDING = 10
    Private Const MIN_DIAMETER = 1

    Private m_connString As String
    ''' <summary>
    ''' Set only by the two SetConnection overloads; every Get method branches on it.
    ''' </summary>
    Private m_useWebservice As Boolean
    Private m_wsBandenInterface As BandenInterface

    ''' <summary>
    ''' These four credentials go to GetBanden and GetBandenEx, but the lookup calls send only the
    ''' app ID and secret.
    ''' </summary>
    Private m_AppID As Integer
    Private m_AppSecret As String
    Private m_UserName As String
    Private m_UserPassword As String

    ''' <summary>
    ''' Created only by the database SetConnection, which is also the only mode in which
    ''' PrepareAfbeelding runs.
    ''' </summary>
    Private m_Leverancier_InterSprint As WebserviceLeveranciers

    ''' <summary>
    ''' Used only by the net-price step, both to read the customer row and as an argument to
    ''' EwKorting.GetKorting.
    ''' </summary>
    Private m_klantnr As Integer

    Public Property Klantnr As Integer
        Get
            Return m_klantnr
        End Get
        Set(value As Integer)
            m_klantnr = value
        End Set
    End Property


    ''' <summary>
    ''' In database mode each number becomes a Filiaal_n stock column and a descending sort key, in
    ''' array order.
    ''' </summary>
    Private m_filialen() As Integer

    Public Property Filialen As Integer()
        Get
            Return m_filialen
        End Get
        Set(value As Integer())
            m_filialen = value
        End Set
    End Property

    Private m_breedte As Integer = 0

    Public Property Breedte As Integer
        Get
            Return m_breedte
        End Get
        Set(value As Integer)
            m_breedte = value
        End Set
    End Property

    Private m_verhouding As Integer = 0

    Public Property Verhouding As Integer
        Get
            Return m_verhouding
        End Get
        Set(value As Integer)
            m_verhouding = value
        End Set
    End Property

    Private m_diameter As Integer = 0

    Public Property Diameter As Integer
        Get
            Return m_diameter
        End Get
        Set(value As Integer)
            m_diameter = value
        End Set
    End Property

    Private m_snelheidsAanduiding As String = String.Empty

    Public Property SnelheidsAanduiding As String
        Get
            Return m_snelheidsAanduiding
        End Get
        Set(value As String)
            m_snelheidsAanduiding = value
        End Set
    End Property

    Private m_fabrikant As String = String.Empty

    Public Property Fabrikant As String
        Get
            Return m_fabrikant
        End Get
        Set(value As String)
            m_fabrikant = value
        End Set
    End Property

    Private m_categorie As String = String.Empty

    Public Property Categorie As String
        Get
            Return m_categorie
        End Get
        Set(value As String)
            m_categorie = value
        End Set
    End Property

    ''' <summary>
    ''' GetBanden compares only against the named members, so a non-zero value matching none of them
    ''' still adds an empty NettoPrijs column.
    ''' </summary>
    Public Enum NettoPrijzenOpties
        GeenNettoPrijzen = 0
        NettoPrijzenBijEigenVoorraad = 1
        NettoPrijzenBijEigenVoorraadOfAndereLeveranciers = 3
        NettoPrijzenAltijd = 4
    End Enum

    Private m_nettoPrijzenOptie As NettoPrijzenOpties

    Public Property NettoPrijzenOptie As NettoPrijzenOpties
        Get
            Return m_nettoPrijzenOptie
        End Get
        Set(value As NettoPrijzenOpties)
            m_nettoPrijzenOptie = value
        End Set
    End Property

    ''' <summary>
    ''' Below 1 means no limit. Otherwise it caps how many rows get a net price, counting only rows
    ''' actually priced, in query order before any DataView sort.
    ''' </summary>
    Private m_maxNettoPrijzenAantal As Integer

    Public Property MaxNettoPrijzenAantal As Integer
        Get
            Return m_maxNettoPrijzenAantal
        End Get
        Set(value As Integer)
            m_maxNettoPrijzenAantal = value
        End Set
    End Property

    ''' <summary>
    ''' When above 0, GetBanden rewrites the template to SELECT TOP(n); 0 or less leaves the row
    ''' count unlimited.
    ''' </summary>
    Private m_maxBandenAantal As Integer

    Public Property MaxBandenAantal As Integer
        Get
            Return m_maxBandenAantal
        End Get
        Set(value As Integer)
            m_maxBandenAantal = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity passed to EwKorting.GetKorting so tiered prices are computed for this many pieces.
    ''' </summary>
    Private m_bandenAantalVoorStaffelprijzenBerekening As Integer = 1

    Public Property BandenAantalVoorStaffelprijzenBerekening As Integer
        Get
            Return m_bandenAantalVoorStaffelprijzenBerekening
        End Get
        Set(value As Integer)
            m_bandenAantalVoorStaffelprijzenBerekening = value
        End Set
    End Property

    ''' <summary>
    ''' In database mode each number becomes a Leverancier_n stock column and a sort key placed
    ''' after the branch keys.
    ''' </summary>
    Private m_voorraadLeveranciers() As Integer

    Public Property VoorraadLeveranciers As Integer()
        Get
            Return m_voorraadLeveranciers
        End Get
        Set(value As Integer())
            m_voorraadLeveranciers = value
        End Set
    End Property

    Private m_webserviceURL As String

    Public Property WebserviceURL As String
        Get
            Return m_webserviceURL
        End Get
        Set(value As String)
            m_webserviceURL = value
        End Set
    End Property

    ''' <summary>
    ''' In web mode this selects GetBandenEx with the whole serialized object. In database mode it
    ''' adds a HAVING clause requiring stock.
    ''' </summary>
    Private m_alleenBandenMetVoorraad As Boolean

    Public Property AlleenBandenMetVoorraad As Boolean
        Get
            Return m_alleenBandenMetVoorraad
        End Get
        Set(value As Boolean)
            m_alleenBandenMetVoorraad = value
        End Set
    End Property

    ''' <summary>
    ''' A DataView sort expression. If it is empty, GetBanden fills it with its generated ORDER BY
    ''' list, so later calls on the same instance re-sort through a DataView.
    ''' </summary>
    Private m_SorteerVolgorde As String

    Public Property SorteerVolgorde As String
        Get
            Return m_SorteerVolgorde
        End Get
        Set(value As String)
            m_SorteerVolgorde = value
        End Set
    End Property

    ''' <summary>
    ''' Used by CreateFromXML for empty input. It leaves all connection fields unset, so the
    ''' instance can query only after SetConnection.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Sub New(connString As String)
        SetConnection(connString)
    End Sub

    ''' <summary>
    ''' Takes the connection from connString and copies only the filter fields from the XML. The
    ''' deserialized object's own connection state and WebserviceURL are ignored, and
    ''' m_webserviceURL stays empty.
    ''' </summary>
    Public Sub New(connString As String, xml As String)
        SetConnection(connString)
        Dim src As EwBanden_old = CreateFromXML(xml)
        m_klantnr = src.m_klantnr
        m_filialen = src.m_filialen
        m_breedte = src.m_breedte
        m_verhouding = src.m_verhouding
        m_diameter = src.m_diameter
        m_snelheidsAanduiding = src.m_snelheidsAanduiding
        m_fabrikant = src.m_fabrikant
        m_categorie = src.m_categorie
        m_nettoPrijzenOptie = src.m_nettoPrijzenOptie
        m_maxNettoPrijzenAantal = src.m_maxNettoPrijzenAantal
        m_maxBandenAantal = src.m_maxBandenAantal
        m_bandenAantalVoorStaffelprijzenBerekening = src.m_bandenAantalVoorStaffelprijzenBerekening
        m_voorraadLeveranciers = src.m_voorraadLeveranciers
        m_alleenBandenMetVoorraad = src.m_alleenBandenMetVoorraad
        m_SorteerVolgorde = src.m_SorteerVolgorde
    End Sub

    Public Sub New(appID As Integer, appSecret As String, userName As String, userPassword As String, webServiceURL As String)
        SetConnection(appID,
                      appSecret,
                      userName,
                      userPassword,
                      webServiceURL)
    End Sub

    ''' <summary>
    ''' Returns the customer row for m_klantnr; when it is Nothing, GetBanden leaves every
    ''' NettoPrijs empty.
    ''' </summary>
    Private Function GetKlantGegevens() As DataRow
        Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetKlantGegevens,
                                     False,
                                     m_connString)
        cmd.AddSqlParameter("@klantnr", m_klantnr)
        Return cmd.GetFirstDataRow
    End Function

    ''' <summary>
    ''' Serializes the public read/write properties with XmlSerializer; the result is the single
    ''' criteria argument of GetBandenEx.
    ''' </summary>
    Private Function ToXMLString() As String
        Dim result As String

        Using sw As New IO.StringWriter
            Dim xs As New Xml.Serialization.XmlSerializer(GetType(EwBanden_old))
            xs.Serialize(sw, Me)
            result = sw.ToString
        End Using

        Return result
    End Function

    ''' <summary>
    ''' For the supplier held in m_Leverancier_InterSprint, the image is joined with that supplier's
    ''' Gebruikersnaam and Wachtwoord before encryption. For example, "a.jpg" becomes
    ''' "INTERSPRINT^a.jpg^name^pw". Other suppliers' values are encrypted alone.
    ''' </summary>
    Private Function PrepareAfbeelding(afbeelding As String, leverancierNr As Integer) As String
        Dim result As String
        If leverancierNr = m_Leverancier_InterSprint.LeveranciersNr Then
            result = MainLib.UrlEncrypt(String.Format("INTERSPRINT^{0}^{1}^{2}",
                                                      afbeelding,
                                                      m_Leverancier_InterSprint.Gebruikersnaam,
                                                      m_Leverancier_InterSprint.Wachtwoord))
        Else
            result = MainLib.UrlEncrypt(afbeelding)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Nothing or "" yields a default instance, and malformed XML makes Deserialize throw. Either
    ''' way the result has no connection set.
    ''' </summary>
    Public Shared Function CreateFromXML(xmlText As String) As EwBanden_old
        Dim result As EwBanden_old

        If String.IsNullOrEmpty(xmlText) Then
            result = New EwBanden_old
        Else
            Dim xs As New Xml.Serialization.XmlSerializer(GetType(EwBanden_old))
            Using sr As New IO.StringReader(xmlText)
                result = xs.Deserialize(sr)
            End Using
        End If

        Return result
    End Function

    ''' <summary>
    ''' Resets web mode and the URL, and loads the supplier data used by PrepareAfbeelding from this
    ''' database.
    ''' </summary>
    Public Sub SetConnection(connString As String)
        m_connString = connString
        m_useWebservice = False
        m_webserviceURL = String.Empty
        m_Leverancier_InterSprint = New WebserviceLeveranciers(m_connString, 0, WebserviceLeveranciers.WEBSERVICELEVERANCIERS.Intersprint)
    End Sub

    ''' <summary>
    ''' Leaves m_connString and m_Leverancier_InterSprint as they were; only the flag decides that
    ''' the web service is now used.
    ''' </summary>
    Public Sub SetConnection(appID As Integer, appSecret As String, userName As String, userPassword As String, webServiceURL As String)
        m_webserviceURL = webServiceURL
        m_AppID = appID
        m_AppSecret = appSecret
        m_UserName = userName
        m_UserPassword = userPassword
        m_wsBandenInterface = New BandenInterface With {.Url = m_webserviceURL}
        m_useWebservice = True
    End Sub

    ''' <summary>
    ''' Splits on commas, and Val reads each piece's number, skipping blanks, with 0 for non-numeric
    ''' text. For example, "3, 7,x" gives {3,7,0}, while "" gives {0}, and Nothing throws on Split.
    ''' </summary>
    Public Sub ParseFilialenString(filialen As String)
        Dim result() As Integer
        Dim s As String() = filialen.Split(",")
        ReDim result(s.Length - 1)
        For i = 0 To result.Length - 1
            result(i) = Conversion.Val(s(i))
        Next
        m_filialen = result
    End Sub

    ''' <summary>
    ''' Same parsing as ParseFilialenString, so "12,,5" yields {12,0,5}.
    ''' </summary>
    Public Sub ParseVoorraadLeveranciersString(leveranciers As String)
        Dim result() As Integer
        Dim s As String() = leveranciers.Split(",")
        ReDim result(s.Length - 1)
        For i = 0 To result.Length - 1
            result(i) = Conversion.Val(s(i))
        Next
        m_voorraadLeveranciers = result
    End Sub

    ''' <summary>
    ''' In web mode the call and unpacking are delegated. In database mode the SQL text is built
    ''' first, then parameters are bound, net prices are filled, rows are sorted and images are
    ''' rewritten, in that order.
    ''' </summary>
    Public Function GetBanden() As DataTable
        Dim result As DataTable


        If m_useWebservice Then
            'Webserviceaanroep
            Dim dataset As DataSet

            ' GetBandenEx receives the whole object as XML. GetBanden receives the individual
            ' fields, and AlleenBandenMetVoorraad and SorteerVolgorde are not sent that way.
            If m_alleenBandenMetVoorraad Then
                dataset = ZipLib.DecompressDataset(m_wsBandenInterface.GetBandenEx(m_AppID, m_AppSecret, m_UserName, m_UserPassword, ToXMLString))
            Else
                dataset = ZipLib.DecompressDataset(m_wsBandenInterface.GetBanden(m_AppID, m_AppSecret, m_UserName, m_UserPassword, m_breedte, m_verhouding, m_diameter, m_snelheidsAanduiding, m_fabrikant, m_categorie, m_filialen, m_voorraadLeveranciers, m_nettoPrijzenOptie, m_maxNettoPrijzenAantal, m_maxBandenAantal))
            End If

            ' Only the first table is used, and a Nothing DataSet yields an empty table with no
            ' columns.
            If dataset IsNot Nothing Then
                result = dataset.Tables(0)
            Else
                result = New DataTable
            End If
        Else
            'Directe databaseoproep
            Dim forSelect As String = String.Empty
            Dim forHaving As String = String.Empty
            Dim forLeverancier As String = String.Empty
            Dim forOrderBy As String = String.Empty
            ' Every fragment starts with a comma so it can be spliced after the template's
            ' existing select list. HeeftVoorraad is 1 when technical minus reserved stock, summed
            ' over all joined rows, is positive.
            forSelect = String.Format("{0},CASE WHEN SUM(CASE WHEN ArtikelVrrdGeg.avr_Technisch IS NULL THEN 0 ELSE ArtikelVrrdGeg.avr_Technisch - ArtikelVrrdGeg.avr_GereserveerdeVoorraad END) > 0 THEN 1 ELSE 0 END AS HeeftVoorraad ", forSelect)
            ' Column names collected here are appended straight to the end of the template, so the
            ' template must end where a comma-led list of these names fits.
            forHaving = String.Format("{0},HeeftVoorraad ", forHaving)
            forSelect = String.Format("{0},SUM(CASE WHEN ArtikelVrrdGeg.avr_Technisch IS NULL THEN 0 ELSE ArtikelVrrdGeg.avr_Technisch - ArtikelVrrdGeg.avr_GereserveerdeVoorraad END) AS Filiaal_Totaal ", forSelect)
            forHaving = String.Format("{0},Filiaal_Totaal ", forHaving)
            'Eerst voorraad bij de eigen filialen
            If m_filialen IsNot Nothing Then
                For Each filiaalnr In m_filialen
                    ' For Filialen {3,7} this adds Filiaal_3 and Filiaal_7 columns, and forOrderBy
                    ' becomes ", Filiaal_3 DESC, Filiaal_7 DESC".
                    forSelect = String.Format("{0},SUM(CASE WHEN avr_Filiaalnr = {1} THEN ArtikelVrrdGeg.avr_Technisch - ArtikelVrrdGeg.avr_GereserveerdeVoorraad ELSE 0 END) AS Filiaal_{1} ", forSelect, filiaalnr)
                    forHaving = String.Format("{0},Filiaal_{1} ", forHaving, filiaalnr)
                    forOrderBy = String.Format("{0}, Filiaal_{1} DESC", forOrderBy, filiaalnr)
                Next
            End If

            'Voorraad bij andere leveranciers
            forLeverancier = String.Format("{0},SUM(CASE WHEN ArtikelVrrdLeverancier.avl_BeschikbaarNumeriek IS NULL THEN 0 ELSE ArtikelVrrdLeverancier.avl_BeschikbaarNumeriek END) AS Leverancier_Totaal ", forLeverancier)
            If m_voorraadLeveranciers IsNot Nothing Then
                For Each leveranciernr In m_voorraadLeveranciers
                    forLeverancier = String.Format("{0},SUM(CASE WHEN avl_Leveranciernr = {1} THEN ArtikelVrrdLeverancier.avl_BeschikbaarNumeriek ELSE 0 END) AS Leverancier_{1} ", forLeverancier, leveranciernr)
                    forOrderBy = String.Format("{0}, Leverancier_{1} DESC", forOrderBy, leveranciernr)
                Next
            End If

            ' The Replace markers below must match the template's exact spacing, or Replace
            ' silently changes nothing.
            Dim sql As String = My.Resources.BandenSql.GetBanden
            'MaxBandenAantal
            If m_maxBandenAantal > 0 Then
                sql = sql.Replace("SELECT        banden.*", String.Format("SELECT TOP({0}) banden.*", m_maxBandenAantal))
            End If

            'Selects invoegen
            If Not String.IsNullOrEmpty(forSelect) Then sql = sql.Replace("FROM            Banden", String.Format("{0} FROM Banden", forSelect))
            If Not String.IsNullOrEmpty(forLeverancier) Then sql = sql.Replace("FROM            (", String.Format("{0} FROM (", forLeverancier))

            ' Keeps rows with positive supplier availability or a positive Filiaal_Totaal. It
            ' follows the column list because both end up at the template's tail.
            If m_alleenBandenMetVoorraad Then forHaving = String.Format("{0} {1}", forHaving, "HAVING (SUM(CASE WHEN ArtikelVrrdLeverancier.avl_BeschikbaarNumeriek IS NULL THEN 0 ELSE ArtikelVrrdLeverancier.avl_BeschikbaarNumeriek END) > 0) OR (banden.Filiaal_Totaal > 0)")

            sql = String.Format("{0}{1}", sql, forHaving)

            ' Substring(1) drops the leading comma. For example, ", Filiaal_3 DESC, Leverancier_12
            ' DESC" becomes " Filiaal_3 DESC, Leverancier_12 DESC".
            If Not String.IsNullOrEmpty(forOrderBy) Then sql = String.Format("{0} ORDER BY {1}", sql, forOrderBy.Substring(1))

            ' Only the six filter values are bound as parameters; branch and supplier numbers are
            ' already written into the text as integers.
            Dim cmd As New ExtSqlCommand(sql, False, m_connString)
            cmd.AddSqlParameter("@breedte", m_breedte)
            cmd.AddSqlParameter("@verhouding", m_verhouding)
            cmd.AddSqlParameter("@diameter", m_diameter)
            cmd.AddSqlParameter("@snelheidsaanduiding", m_snelheidsAanduiding)
            cmd.AddSqlParameter("@fabrikant", m_fabrikant)
            cmd.AddSqlParameter("@categorie", m_categorie)
            result = cmd.GetDataTable()

            If m_nettoPrijzenOptie <> NettoPrijzenOpties.GeenNettoPrijzen Then
                'Nettoprijzen berekenen
                Dim gevuldeVelden As Integer = 0
                ' Added before the customer lookup, so the column exists even when no price can be
                ' computed.
                result.Columns.Add("NettoPrijs", GetType(Decimal))
                Dim klantgegevensRow As DataRow = GetKlantGegevens()
                If klantgegevensRow IsNot Nothing Then
                    For Each bandenRow As DataRow In result.Rows
                        Dim berekenen As Boolean = False
                        ' For example, with option NettoPrijzenBijEigenVoorraad, a cap of 2 and
                        ' Filiaal_Totaal values 0,5,3,8, only the second and third rows are
                        ' priced.
                        If (m_maxNettoPrijzenAantal < 1) Or (gevuldeVelden < m_maxNettoPrijzenAantal) Then
                            If m_nettoPrijzenOptie = NettoPrijzenOpties.NettoPrijzenBijEigenVoorraad AndAlso CDec(bandenRow("Filiaal_Totaal")) > 0 Then
                                'Nettoprijzen moeten berekend worden, omdat er voorraad is op de eigen filialen
                                berekenen = True
                            ElseIf m_nettoPrijzenOptie = NettoPrijzenOpties.NettoPrijzenBijEigenVoorraadOfAndereLeveranciers AndAlso (CDec(bandenRow("Filiaal_Totaal")) > 0 Or CDec(bandenRow("Leverancier_Totaal")) > 0) Then
                                'Nettoprijzen moeten berekend worden, omdat er voorraad is bij de eigen filialen OF andere leveranciers
                                berekenen = True
                            ElseIf m_nettoPrijzenOptie = NettoPrijzenOpties.NettoPrijzenAltijd Then
                                'Nettoprijzen moeten altijd berekend worden
                                berekenen = True
                            End If

                            If berekenen Then
                                ' The discount comes from the customer's kla_Klantsoort and
                                ' kla_DefaultBestelFiliaalnr together with the row's article and
                                ' price fields, and it is always computed as a WebShop order.
                                Dim korting As EwKorting = EwKorting.GetKorting(m_connString, klantgegevensRow("kla_Klantsoort"), m_klantnr, bandenRow("InternArtikelnr"), bandenRow("Artikelgroep"), bandenRow("Kourantheidskode"), bandenRow("Verkoopprijs"), m_bandenAantalVoorStaffelprijzenBerekening, Enums.EwSoortOrder.WebShop, bandenRow("Prijseenheid"), klantgegevensRow("kla_DefaultBestelFiliaalnr"))
                                bandenRow("NettoPrijs") = korting.BerekendeNettoPrijs
                                gevuldeVelden += 1
                            End If
                        End If
                    Next
                End If

            End If

            ' An explicit order re-sorts with a DataView, which builds a new table. Otherwise the
            ' generated SQL order is stored, leading space included.
            If Not String.IsNullOrEmpty(m_SorteerVolgorde) Then
                Dim view As New DataView(result)
                view.Sort = m_SorteerVolgorde
                result = view.ToTable
            ElseIf Not String.IsNullOrEmpty(forOrderBy) Then
                m_SorteerVolgorde = forOrderBy.Substring(1)
            End If

            ' Runs after sorting over the final table. Empty or null images are left alone, and
            ' the rest are replaced by their encrypted form.
            For Each bandenRow As DataRow In result.Rows
                If Not String.IsNullOrEmpty(bandenRow("Afbeelding").ToString) Then
                    bandenRow("Afbeelding") = PrepareAfbeelding(bandenRow("Afbeelding"), bandenRow("Leveranciernr"))
                End If
            Next
        End If

        Return result
    End Function

    Public Function GetAlleBreedtesDatatable() As DataTable
        Dim result As DataTable


        If m_useWebservice Then
            ' In web mode the first table of the unpacked DataSet is used directly; the same
            ' pattern holds for the other lookup methods.
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleBreedtes(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetBreedtes, False, m_connString)
            cmd.AddSqlParameter("@min_breedte", MIN_BREEDTE)
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    ''' <summary>
    ''' Each Breedte value is converted to Integer as it is added; the other BindingList methods
    ''' copy their column the same way.
    ''' </summary>
    Public Function GetAlleBreedtes() As BindingList(Of Integer)
        Dim result As New BindingList(Of Integer)
        Dim dt As DataTable = GetAlleBreedtesDatatable()
        For Each bandenRow As DataRow In dt.Rows
            result.Add(bandenRow("Breedte"))
        Next

        Return result
    End Function

    Public Function GetAlleVerhoudingenDatatable() As DataTable
        Dim result As DataTable

        If m_useWebservice Then
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleVerhoudingen(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetVerhoudingen, False, m_connString)
            cmd.AddSqlParameter("@min_verhouding", MIN_VERHOUDING)
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    Public Function GetAlleVerhoudingen() As BindingList(Of Integer)
        Dim result As New BindingList(Of Integer)
        Dim dt As DataTable = GetAlleVerhoudingenDatatable()
        For Each bandenRow As DataRow In dt.Rows
            result.Add(bandenRow("Verhouding"))
        Next

        Return result
    End Function

    Public Function GetAlleDiametersDatatable() As DataTable
        Dim result As DataTable

        If m_useWebservice Then
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleDiameters(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetDiameters, False, m_connString)
            cmd.AddSqlParameter("@min_diameter", MIN_DIAMETER)
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    Public Function GetAlleDiameters() As BindingList(Of Integer)
        Dim result As New BindingList(Of Integer)
        Dim dt As DataTable = GetAlleDiametersDatatable()
        For Each bandenRow As DataRow In dt.Rows
            result.Add(bandenRow("Diameter"))
        Next

        Return result
    End Function

    Public Function GetAlleSnelheidsaanduidingenDatatable() As DataTable
        Dim result As DataTable

        If m_useWebservice Then
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleSnelheidsaanduidingen(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetSnelheidsaanduidingen, False, m_connString)
            ' Unlike the numeric lookups, this query and the fabrikant and categorie ones take no
            ' minimum parameter.
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    Public Function GetAlleSnelheidsaanduidingen() As BindingList(Of String)
        Dim result As New BindingList(Of String)
        Dim dt As DataTable = GetAlleSnelheidsaanduidingenDatatable()
        For Each bandenRow As DataRow In dt.Rows
            result.Add(bandenRow("SnelheidsAanduiding"))
        Next

        Return result
    End Function

    Public Function GetAlleFabrikantenDatatable() As DataTable
        Dim result As DataTable

        If m_useWebservice Then
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleFabrikanten(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetFabrikanten, False, m_connString)
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    Public Function GetAlleFabrikanten() As BindingList(Of String)
        Dim result As New BindingList(Of String)
        Dim dt As DataTable = GetAlleFabrikantenDatatable()
        For Each bandenRow As DataRow In dt.Rows
            result.Add(bandenRow("Fabrikant"))
        Next

        Return result
    End Function

    Public Function GetAlleCategorienDatatable() As DataTable
        Dim result As DataTable

        If m_useWebservice Then
            result = ZipLib.DecompressDataset(m_wsBandenInterface.GetAlleCategorien(m_AppID, m_AppSecret)).Tables(0)
        Else
            Dim cmd As New ExtSqlCommand(My.Resources.BandenSql.GetCategorien, False, m_connString)
            result = cmd.GetDataTable()
        End If

        Return result
    End Function

    Public Function GetAlleCategorien() As BindingList(Of String)
        Dim result As New BindingList(Of String)
        Dim dt As DataTable = GetAlleCategorienDatatable()
        For Each bandenRow As DataRow In dt.Rows
            ' Categorie values are added in the order the lookup table returns them.
            result.Add(bandenRow("Categorie"))
        Next

        Return result
    End Function
End Class
