Imports System.Xml.Serialization

Namespace RDC.NAP

    ''' <summary>
    ''' This is a separate copy of the RDC Brandstofcode. Its members match the BPM and EKIAPK
    ''' enums, but it is a distinct type.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum Brandstofcode
        A
        B
        C
        D
        E
        G
        H
        L
        S
        W
        X
    End Enum

    ''' <summary>
    ''' Identifiers cannot start with a digit, so XmlEnum maps Item5 to the XML text 5. An incoming
    ''' 8 fails deserialization.
    ''' </summary>
    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum Tellersoort
        <XmlEnum("5")> Item5
        <XmlEnum("6")> Item6
        <XmlEnum("7")> Item7
    End Enum

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum TellerstandEenheid
        K
        M
        U
    End Enum

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTellerRapport
        Public Property Kenteken As String
    End Class

    <XmlType(AnonymousType:=True, [Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Class opvragenTellerRapportAntw
        Public Property Kenteken As String
        Public Property RDWMelding As String
    End Class

End Namespace
