Imports System.Xml.Serialization

Namespace VWE.RV

    ''' <summary>
    ''' Everything here uses the RV XML namespace and is therefore distinct from the OREH, ORV and
    ''' ORV_B2B classes of the same names.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    ''' <summary>
    ''' The client block nests authentication, session and reference. Authentication itself holds
    ''' the reseller and end-user credentials, and any part left Nothing is left out of the XML.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cClient
        Public Property authenticatie As cAuthenticatie
        Public Property sessie As cSessie
        Public Property referentie As cClientReferentie
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cAuthenticatie
        Public Property reseller As cReseller
        Public Property eindgebruiker As cEindgebruiker
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cReseller
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
    End Class

    ''' <summary>
    ''' code is a Short, so the range is -32768 to 32767, with melding alongside as free text.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cLoginResult
        Public Property code As Short
        Public Property melding As String
    End Class

    ''' <summary>
    ''' Unlike ORV, this transaction result is a plain class with no base type or XmlInclude. Its
    ''' four fields are declared directly.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cTransactieOutput
        Public Property statuscode As String
        Public Property kortemelding As String
        Public Property extramelding As String
        Public Property referentieidhen As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cVoertuigInput
        Public Property kenteken As String
        Public Property meldcode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cRV_XMLInVersturen
        Inherits cRV_XMLIn
        Public Property voertuig As cVoertuigInput
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cRV_XMLOut
        Public Property client As cClient
        Public Property loginresult As cLoginResult
    End Class

    ''' <summary>
    ''' maxlast is a String, so no numeric parsing happens during serialization. The text is carried
    ''' exactly as given.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cAsV5
        Public Property nummer As String
        Public Property maxlast As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cBijzonderheidV5
        Public Property nummer As String
        Public Property omschrijving As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cBrandstofV5
        Public Property brandstofcode As String
        Public Property geluidsniveau As String
        Public Property toerentalgeluidsniveau As String
        Public Property opgegevenmaximumsnelheid As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cCarrosserieV5
        Public Property nummer As String
        Public Property carrosseriecode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cKeuringV5
        ''' <summary>
        ''' The expiry date is a DateTime and is always written, as DateTime.MinValue if never set.
        ''' </summary>
        Public Property vervaldatumapk As DateTime
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/rv/")>
    Public Class cTechnischeGegevensV5
        Public Property merk As String
        Public Property model As String
        Public Property soort As String
        Public Property inrichting As String
        Public Property chassisnummer As String
        Public Property plaatschassisnummer As String
        Public Property datumeerstetoelating As DateTime
        ''' <summary>
        ''' The Integer measures are always serialized. An unset one appears as 0 and cannot be told
        ''' apart from a real 0.
        ''' </summary>
        Public Property aantalcilinders As Integer
        Public Property afstandvoorzhartkoppeling As Integer
        Public Property massabedrijfsklaar As Integer
        Public Property massaleegvoertuig As Integer
        Public Property maxmassa As Integer
        Public Property maxmassatechnisch As Integer
        Public Property wielbasis As Integer
        Public Property eegvoertuigcategorieomschrijving As String
        Public Property eegvoertuigcategorietoevoeging As String
        Public Property samengesteldevoertuigcategorie As String
        Public Property verlengdecabineindicator As String
        Public Property roetfilterverplicht As String
        Public Property roetfiltertoelichting As String
        Public Property keuring As cKeuringV5
        ''' <summary>
        ''' Each array is written as a wrapper element holding item elements named as,
        ''' bijzonderheid, brandstof and carrosserie. Nothing items are skipped because IsNullable
        ''' is False.
        ''' </summary>
        <XmlArrayItem("as", IsNullable:=False)>
        Public Property assen As cAsV5()
        <XmlArrayItem("bijzonderheid", IsNullable:=False)>
        Public Property bijzonderheden As cBijzonderheidV5()
        <XmlArrayItem("brandstof", IsNullable:=False)>
        Public Property brandstofsoorten As cBrandstofV5()
        <XmlArrayItem("carrosserie", IsNullable:=False)>
        Public Property carrosserieen As cCarrosserieV5()
    End Class

End Namespace
