Imports System.Xml.Serialization

Namespace RDC.BPM

    ''' <summary>
    ''' Members serialize by their own names in the RDC namespace. An incoming value not listed
    ''' fails deserialization.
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

    <XmlType([Namespace]:="http://nsp.rdc.nl/RDC")>
    Public Enum VoertuigStatus
        J
        N
    End Enum

End Namespace
