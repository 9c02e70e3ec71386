Imports System.Xml.Serialization

Namespace RDC.NAPCheck

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum NAPStatus
        NAPlogisch
        NAPonlogisch
        Onvoldoendegegevens
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum Route
        A
        B
    End Enum

    ''' <summary>
    ''' Uses the same XmlEnum mapping as NAP.Tellersoort, where Item5 is written as 5, but it is a
    ''' separate type. Pass values between the two by name.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum Tellersoort
        <XmlEnum("5")> Item5
        <XmlEnum("6")> Item6
        <XmlEnum("7")> Item7
    End Enum

End Namespace
