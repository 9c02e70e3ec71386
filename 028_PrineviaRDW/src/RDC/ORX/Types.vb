Imports System.Xml.Serialization

Namespace RDC.ORX

    ''' <summary>
    ''' Enumerations and one response type for XML-serialized messages. XmlSerializer writes an enum
    ''' value as its member name, so renaming a member changes the text that is sent and stops
    ''' existing text from being read. VoorraadOptieCodes and InVoorraadStatusCode share member
    ''' names but live in different XML namespaces, so they are not interchangeable.
    ''' </summary>
    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Enum TellerstandEenheid
        K
        M
        U
    End Enum

    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Enum Legitimatiesoort
        R
        P
        N
        V
        I
    End Enum

    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Enum SoortMeldendeInstantie
        BED
        PL
        RDW
        PTT
        VAR
    End Enum

    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx")>
    Public Enum SoortVoorraad
        BV
        HV
    End Enum

    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Public Enum VoorraadOptieCodes
        J
        N
    End Enum

    <XmlType([Namespace]:="http://rdwservices.inmotiv.nl/orx/verkoop")>
    Public Enum InVoorraadStatusCode
        J
        N
    End Enum

    <XmlType(AnonymousType:=True, [Namespace]:="http://rdwservices.inmotiv.nl/orx/voorraad")>
    Partial Public Class raadplegenVoorraadStatusAntwoord
        Inherits OrxAntwoord
        Public Property rdwBedrijfsnummer As String
        Public Property kenteken As String
        Public Property doelSoortVoorraad As SoortVoorraad
        ''' <summary>
        ''' Specified flag: while it is False, XmlSerializer leaves doelSoortVoorraad out of the
        ''' output, and it is set to True when that element is read.
        ''' </summary>
        <XmlIgnore>
        Public Property doelSoortVoorraadSpecified As Boolean
        Public Property voorraadOptie As VoorraadOptie
    End Class

End Namespace
