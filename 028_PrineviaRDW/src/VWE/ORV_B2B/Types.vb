Imports System.Xml.Serialization

Namespace VWE.ORV_B2B

    ''' <summary>
    ''' These types are bound to the ORV_B2B XML namespace, so they do not interchange with the
    ''' same-named classes elsewhere in VWE.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class cSessie
        Public Property sessionkey As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class cClientReferentie
        Public Property info As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class cEindgebruiker
        Public Property klantnummer As String
        Public Property inlognaam As String
        Public Property wachtwoord As String
        Public Property easykeycode As String
    End Class

    ''' <summary>
    ''' The two vehicle input classes have the same two members but stay distinct types, each with
    ''' its own XML type name.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class VoertuiggegevensAanmakenOverdrachtInput
        Public Property kenteken As String
        Public Property meldcode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class VoertuiggegevensIntrekkenOverdrachtInput
        Public Property kenteken As String
        Public Property meldcode As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class TellerstandgegevensInput
        ''' <summary>
        ''' tellerstand is an Integer with no *Specified flag, so it is always serialized, as 0 when
        ''' unset.
        ''' </summary>
        Public Property tellerstand As Integer
        Public Property afstandseenheidtellerstand As String
        Public Property statuscodetellerstand As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class KoopintentiegegevensAanmakenOverdrachtInput
        Public Property rdwbedrijfsnummerkoper As String
        Public Property technischeeisafhandeling As String
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class IntrekkenOverdrachtInput
        Public Property client As cClient
        Public Property voertuig As VoertuiggegevensIntrekkenOverdrachtInput
    End Class

    ''' <summary>
    ''' RaadplegenOverdrachtInput and AanmeldenVoorraadInput both declare voertuig as
    ''' VoertuiggegevensOpvragenOverdrachtInput and differ only in type name.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class RaadplegenOverdrachtInput
        Public Property client As cClient
        Public Property voertuig As VoertuiggegevensOpvragenOverdrachtInput
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class AanmeldenVoorraadInput
        Public Property client As cClient
        Public Property voertuig As VoertuiggegevensOpvragenOverdrachtInput
    End Class

    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class OverdrachtgegevensOutput
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        ''' <summary>
        ''' News items are wrapped in nieuwsberichten with one nieuwsbericht element each, and
        ''' Nothing entries are not written.
        ''' </summary>
        <XmlArrayItem("nieuwsbericht", IsNullable:=False)>
        Public Property nieuwsberichten As CNieuwsBericht()
        Public Property transactieresultaat As TransactieResultaatOutput
        Public Property voertuig As VoertuiggegevensOverdrachtOutput
        Public Property koopintentiegegevens As KoopintentiegegevensOutput
        Public Property tellerstandgegevens As TellerstandgegevensOutput
    End Class

    ''' <summary>
    ''' OrvgegevensOutput repeats client and loginresult from OverdrachtgegevensOutput but is not
    ''' derived from it, so neither type can be cast to the other.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/orvb2b/")>
    Public Class OrvgegevensOutput
        Public Property client As cClient
        Public Property loginresult As cLoginResult
        Public Property transactieresultaat As TransactieResultaatOrvOutput
        Public Property orvvrijwaringgegevens As OrvVrijwaringgegevensOutput
    End Class

End Namespace
