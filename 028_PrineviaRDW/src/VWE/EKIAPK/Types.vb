Imports System.Xml.Serialization

Namespace VWE.EKIAPK

    ''' <summary>
    ''' XML data contracts for the wsAPK client. Every cAPK_XMLIn class pairs a cClient with one
    ''' operation payload, and every cAPK_XMLOut class returns the cClient and a cLoginResult beside
    ''' the operation result. All types share one XML namespace, and each public property becomes a
    ''' child element named exactly like the property, so renaming one changes the wire format.
    ''' Value-type properties have no Specified flag, so they are always written; an unset DateTime
    ''' goes out as DateTime.MinValue. The defect list nests four levels, from GebrekenLijst down to
    ''' GebrekV2.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cSessie
        Public Property sessionkey As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cClientReferentie
        Public Property info As String
    End Class

    ''' <summary>
    ''' End-user login data nested under cAuthenticatie beside cReseller. All four values are
    ''' strings, so a numeric customer number travels as text and keeps any leading zeros.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    ''' <summary>
    ''' Header repeated in every request and response. Any of its three parts may be Nothing, in
    ''' which case that element is simply not written.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cClient
        Public Property authenticatie As cAuthenticatie
        Public Property sessie As cSessie
        Public Property referentie As cClientReferentie
    End Class

    ''' <summary>
    ''' Groups reseller and end-user credentials side by side; the class does not require either one
    ''' to be set.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAuthenticatie
        Public Property reseller As cReseller
        Public Property eindgebruiker As cEindgebruiker
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cReseller
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
    End Class

    ''' <summary>
    ''' Login outcome returned in every response; code is a Short, so a value outside -32768 to
    ''' 32767 in the XML makes deserialization fail.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cLoginResult
        Public Property code As Short
        Public Property melding As String
    End Class

    ''' <summary>
    ''' Lookup key for the Steekproef request: a reference id and a kenteken, both as strings.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cTransOpvraging
        Public Property referentieidhen As String
        Public Property kenteken As String
    End Class

    ''' <summary>
    ''' Transaction block shared by the Versturen, OpvragenRDW, Steekproef and WijzigKmPincode
    ''' responses. The two DateTime fields and isteruggemeldrdw are value types, so a reply that
    ''' omits them reads as DateTime.MinValue and False, not as missing.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cTransactieOutput
        Public Property statuscode As String
        Public Property kortemelding As String
        Public Property extramelding As String
        Public Property referentieidhen As String
        Public Property isteruggemeldrdw As Boolean
        Public Property datumtijdregistratierdw As DateTime
        Public Property vervaldatumkeuring As DateTime
        ''' <summary>
        ''' wachttijd is text rather than a number or TimeSpan, so callers parse it themselves.
        ''' </summary>
        Public Property wachttijd As String
    End Class

    ''' <summary>
    ''' Ok/error pair used as the operation result by the Km, Ki, pincode and keuringsrapport
    ''' responses, kept separate from the login result.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cTransactieResultaat
        Public Property transactieok As Boolean
        Public Property foutomschrijving As String
    End Class

    ''' <summary>
    ''' Adviespunt, Opmerking and ReparatieAdviespunt share the same code and toelichting shape but
    ''' remain distinct XML types, so each list is written with its own item name.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class Adviespunt
        Public Property code As String
        Public Property toelichting As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class Opmerking
        Public Property code As String
        Public Property toelichting As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class ReparatieAdviespunt
        Public Property code As String
        Public Property toelichting As String
    End Class

    ''' <summary>
    ''' Reparatiepunt and Afkeurpunt add aantal, an Integer that is always written, so an unset
    ''' count goes out as 0.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class Reparatiepunt
        Public Property code As String
        Public Property aantal As Integer
        Public Property toelichting As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class Afkeurpunt
        Public Property code As String
        Public Property aantal As Integer
        Public Property toelichting As String
    End Class

    ''' <summary>
    ''' APK input block sent in cAPK_XMLInVersturenV5 and returned in the Versturen and OpvragenRDW
    ''' responses. goedgekeurd is always written, so False is sent even when it was never set.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cApkInvoerV4
        Public Property goedgekeurd As Boolean
        Public Property soorterkenning As String
        Public Property keurmeesterpasnummer As String
        Public Property keurmeesterpincode As String
        Public Property redenafwijkenaanleverenbrandstofverbruik As String
        ''' <summary>
        ''' Each list is written as a wrapper element named after the property, with one item
        ''' element per entry; for example, two entries give two adviespunt children inside
        ''' adviespunten. Nothing entries are skipped, and a Nothing array writes no wrapper at all.
        ''' </summary>
        <XmlArrayItem("adviespunt", IsNullable:=False)>
        Public Property adviespunten As Adviespunt()
        <XmlArrayItem("opmerking", IsNullable:=False)>
        Public Property opmerkingen As Opmerking()
        <XmlArrayItem("reparatieadviespunt", IsNullable:=False)>
        Public Property reparatieadviespunten As ReparatieAdviespunt()
        <XmlArrayItem("reparatiepunt", IsNullable:=False)>
        Public Property reparatiepunten As Reparatiepunt()
        <XmlArrayItem("afkeurpunt", IsNullable:=False)>
        Public Property afkeurpunten As Afkeurpunt()
        Public Property kinummerinrichting As String
        Public Property statuscusumstandkm As String
    End Class

    ''' <summary>
    ''' Vehicle block shared by the Versturen request and the Versturen and OpvragenRDW responses.
    ''' tellerstand is an Integer that is written even when unset, while its unit and status are
    ''' kept as separate strings.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cVoertuigAPKV3
        Public Property kenteken As String
        Public Property meldcode As String
        Public Property statuscodetellerstand As String
        Public Property tellerstand As Integer
        Public Property afstandseenheidtellerstand As String
    End Class

    ''' <summary>
    ''' Query payload for apkafstandsopvragen. Besides kenteken and chassisnummer it carries
    ''' goedgekeurd, which is always written, and soorterkenning.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cApkRDWOpvraging
        Public Property kenteken As String
        Public Property chassisnummer As String
        Public Property goedgekeurd As Boolean
        Public Property soorterkenning As String
    End Class

    ''' <summary>
    ''' Request for wsAPK.process and its alias opvoerenMeldingAfkeuringAPK, combining the client
    ''' header, the vehicle and the APK input.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInVersturenV5
        Public Property client As cClient
        Public Property voertuig As cVoertuigAPKV3
        Public Property apk As cApkInvoerV4
    End Class

    ''' <summary>
    ''' Response of process. It returns the same voertuig and apk types as the request, plus the
    ''' login and transaction outcome, so sent and returned data share one shape.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutVersturenV6
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As cTransactieOutput
        Public Property voertuig As cVoertuigAPKV3
        Public Property apk As cApkInvoerV4
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInOpvragenRDW
        Public Property client As cClient
        Public Property transactieopvragingrdw As cApkRDWOpvraging
    End Class

    ''' <summary>
    ''' Same members as cAPK_XMLOutVersturenV6 but a separate XML type, so the two responses cannot
    ''' stand in for each other during deserialization.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutOpvragenRDWV5
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As cTransactieOutput
        Public Property voertuig As cVoertuigAPKV3
        Public Property apk As cApkInvoerV4
    End Class

    ''' <summary>
    ''' Request for Transactie_Opvraging_SteekproefV5; its response carries no vehicle or APK block,
    ''' only login and transaction data.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInSteekproef
        Public Property client As cClient
        Public Property transactieopvraging As cTransOpvraging
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutSteekproefV5
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As cTransactieOutput
    End Class

    ''' <summary>
    ''' datumopvraging is a DateTime that is always written, so an unset value goes out as
    ''' DateTime.MinValue.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cOpvragenGebrekenInput
        Public Property datumopvraging As DateTime
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInOpvragenGebreken
        Public Property client As cClient
        Public Property gebrekengegevens As cOpvragenGebrekenInput
    End Class

    ''' <summary>
    ''' Leaf of the defect hierarchy. The five is-voor flags are Booleans written as false when
    ''' unset, and both dates are always present.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class GebrekV2
        Public Property code As String
        Public Property coderdw As String
        Public Property artikelnr As String
        Public Property omschrijving As String
        Public Property soort As String
        Public Property datumingang As DateTime
        Public Property datumexpiratie As DateTime
        Public Property isvooraanhanger As Boolean
        Public Property isvoorbedrijfsvoertuig As Boolean
        Public Property isvoordriewieligvoertuig As Boolean
        Public Property isvoorpersonenauto As Boolean
        Public Property isvoorlandbosbouwvoertuig As Boolean
    End Class

    ''' <summary>
    ''' Second category level, whose gebreken array holds GebrekV2 items written as gebrek elements.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class GebrekCategorieNiv2
        Public Property coderdw As String
        Public Property omschrijving As String
        <XmlArrayItem("gebrek", IsNullable:=False)>
        Public Property gebreken As GebrekV2()
    End Class

    ''' <summary>
    ''' First category level; its niveau2items array holds GebrekCategorieNiv2 entries, and each of
    ''' those holds the GebrekV2 leaves.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class GebrekCategorieNiv1
        Public Property coderdw As String
        Public Property omschrijving As String
        <XmlArrayItem("niveau2item", IsNullable:=False)>
        Public Property niveau2items As GebrekCategorieNiv2()
    End Class

    ''' <summary>
    ''' Top category level. Unlike the other levels it is named niveau0item, so the XML type and its
    ''' item element share that name.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class niveau0item
        Public Property coderdw As String
        Public Property omschrijving As String
        <XmlArrayItem("niveau1item", IsNullable:=False)>
        Public Property niveau1items As GebrekCategorieNiv1()
    End Class

    ''' <summary>
    ''' Root of the defect list. Walking niveau0items, then niveau1items, then niveau2items, then
    ''' gebreken reaches every GebrekV2, which takes four nested loops.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class GebrekenLijst
        <XmlArrayItem("niveau0item", IsNullable:=False)>
        Public Property niveau0items As niveau0item()
    End Class

    ''' <summary>
    ''' Response of opvragenGebreken. gebrekenlijst is Nothing when its element is absent, so check
    ''' it before walking the levels.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutOpvragenGebrekenV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property gebrekenlijst As GebrekenLijst
    End Class

    ''' <summary>
    ''' Request payload for OpvragenKmGegevensV2: a pass number and a PIN, both strings.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cOpvragenKmGegevens
        Public Property keurmeesterpasnummer As String
        Public Property keurmeesterpincode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInOpvragenKmGegevens
        Public Property client As cClient
        Public Property opvragenkmgegevens As cOpvragenKmGegevens
    End Class

    ''' <summary>
    ''' Keurmeester details returned by OpvragenKmGegevensV2. huisnummer is an Integer, so any
    ''' letter suffix belongs in huisnummertoevoeging, and non-numeric text in the XML makes
    ''' deserialization fail.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cKeurmeesterGegevens
        Public Property keurmeesterpasnummer As String
        Public Property keurmeesternaam As String
        Public Property einddatum As DateTime
        Public Property straat As String
        Public Property huisnummer As Integer
        Public Property huisnummertoevoeging As String
        Public Property postcode As String
        Public Property woonplaats As String
        Public Property loc_regel As String
        Public Property woonwagenofwoonboot As String
    End Class

    ''' <summary>
    ''' One authorisation entry. All four dates are DateTime values that are always present in the
    ''' object, holding DateTime.MinValue when the reply omits them.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class CKMBevoegdheidV2
        Public Property soortbevoegdheid As String
        Public Property begindatum As DateTime
        Public Property einddatum As DateTime
        Public Property einddatumblokkade As DateTime
        Public Property herorientatiedatum As DateTime
        Public Property cusumstand As String
    End Class

    ''' <summary>
    ''' Response of OpvragenKmGegevensV2, holding the transaction result, the details, and a list
    ''' written as kmbevoegdheid items inside kmbevoegdheden.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutOpvragenKmGegevensV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property opvragenkmgegevensresult As cTransactieResultaat
        Public Property keurmeestergegevens As cKeurmeesterGegevens
        <XmlArrayItem("kmbevoegdheid", IsNullable:=False)>
        Public Property kmbevoegdheden As CKMBevoegdheidV2()
    End Class

    ''' <summary>
    ''' Change payload for wsAPK_wijzigenKmGegevens. Its address fields mirror cKeurmeesterGegevens,
    ''' and the pass number and PIN travel along with them.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cWijzigenKmGegevens
        Public Property keurmeesterpasnummer As String
        Public Property keurmeesterpincode As String
        Public Property straat As String
        Public Property huisnummer As Integer
        Public Property huisnummertoevoeging As String
        Public Property postcode As String
        Public Property woonplaats As String
        Public Property loc_regel As String
        Public Property woonwagenofwoonboot As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInWijzigenKmGegevens
        Public Property client As cClient
        Public Property keurmeestergegevens As cWijzigenKmGegevens
    End Class

    ''' <summary>
    ''' The response echoes the submitted keurmeestergegevens beside the change result.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutWijzigenKmGegevensV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property wijzigenkmgegevensresult As cTransactieResultaat
        Public Property keurmeestergegevens As cWijzigenKmGegevens
    End Class

    ''' <summary>
    ''' Current and new PIN, sent together to wsAPK_wijzigKmPincode.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cWijzigKmPincode
        Public Property keurmeesterpasnummer As String
        Public Property keurmeesterpincode As String
        Public Property keurmeesterpincodenieuw As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInWijzigKmPincode
        Public Property client As cClient
        Public Property wijzigkmpincode As cWijzigKmPincode
    End Class

    ''' <summary>
    ''' Unlike the other Km responses this one has two result blocks, transactie and
    ''' wijzigkmpincoderesult.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutWijzigKmPincode
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactie As cTransactieOutput
        Public Property wijzigkmpincoderesult As cTransactieResultaat
        Public Property wijzigkmpincode As cWijzigKmPincode
    End Class

    ''' <summary>
    ''' istestkeuringsrapport is a Boolean that is written even when unset, so a request sends false
    ''' unless it is set.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cOpvragenKeuringsrapport
        Public Property kenteken As String
        Public Property referentieidhen As String
        Public Property istestkeuringsrapport As Boolean
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInOpvragenKeuringsrapport
        Public Property client As cClient
        Public Property opvragenkeuringsrapport As cOpvragenKeuringsrapport
    End Class

    ''' <summary>
    ''' pdfkeuringsrapport arrives as a String; this type does not decode it.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutOpvragenKeuringsrapport
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property opvragenkeuringsrapportresult As cTransactieResultaat
        Public Property pdfkeuringsrapport As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cOpvragenKiGegevens
        Public Property kinummer As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLInOpvragenKiGegevens
        Public Property client As cClient
        Public Property opvragenkigegevens As cOpvragenKiGegevens
    End Class

    ''' <summary>
    ''' One Ki authorisation; every member, including cusumstand and its status, is text.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class CKIBevoegdheidV2
        Public Property soortbevoegdheid As String
        Public Property status As String
        Public Property cusumstand As String
        Public Property statuscusumstand As String
        Public Property merktekenwerkplaats As String
    End Class

    ''' <summary>
    ''' Response of opvragenKiGegevens, with its list written as kibevoegdheid items.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/apk/")>
    Public Class cAPK_XMLOutOpvragenKiGegevensV2
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property opvragenkigegevensresult As cTransactieResultaat
        <XmlArrayItem("kibevoegdheid", IsNullable:=False)>
        Public Property kibevoegdheden As CKIBevoegdheidV2()
    End Class

End Namespace
