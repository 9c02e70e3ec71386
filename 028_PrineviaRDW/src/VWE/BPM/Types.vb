Imports System.Xml.Serialization

Namespace VWE.BPM

    ''' <summary>
    ''' Outcome code written by member name, Ok or Fout, in its own XML namespace.
    ''' </summary>
    <XmlType([Namespace]:="http://www.xmlMode.net/bpm/")>
    Public Enum ResultaatCode
        Ok
        Fout
    End Enum

End Namespace
