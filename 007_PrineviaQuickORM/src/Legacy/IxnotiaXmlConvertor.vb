' Converts objects to and from XML text with XmlSerializer, building a new serializer for the
' runtime or given type on every call. ToXml returns the whole serialized document, ToXmlFragment
' returns the same without the XML declaration and without namespace declarations, and FromXml
' reads the text back into an instance of the given type.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text

Namespace Legacy
Public Class IxnotiaXmlConvertor
#Region "SERIALIZING CONVERTORS"
    Public Shared Function FromXml(ByVal xml As String, ByVal itemType As Type) As Object
        Dim sz As XmlSerializer = New XmlSerializer(itemType)
        Using sr As StringReader = New StringReader(xml)
            Return sz.Deserialize(sr)
        End Using
    End Function
    Public Shared Function ToXml(ByVal item As Object) As String
        Dim t As Type = item.GetType
        Dim s As XmlSerializer = New XmlSerializer(t)
        Dim ms As MemoryStream = New MemoryStream
        Dim writersettings As New XmlWriterSettings
        writersettings.OmitXmlDeclaration = True
        writersettings.ConformanceLevel = ConformanceLevel.Fragment
        writersettings.CloseOutput = False

        Dim xtWriter As XmlTextWriter = New XmlTextWriter(ms, Encoding.UTF8)
        xtWriter.Formatting = System.Xml.Formatting.Indented
        xtWriter.Indentation = 2

        s.Serialize(xtWriter, item)

        ' Rewinding is needed before reading back; the StreamReader's default byte-order-mark
        ' detection consumes the UTF-8 preamble that the writer put at the start of the stream.
        ms.Position = 0
        Dim stRead As StreamReader = New StreamReader(ms)
        Return stRead.ReadToEnd()
    End Function
    Public Shared Function ToXmlFragment(ByVal item As Object) As String

        Dim NamespaceFilter As XmlSerializerNamespaces = New XmlSerializerNamespaces
        ' Mapping the empty prefix to the empty namespace stops the serializer adding the xsi and
        ' xsd namespace declarations to the root element.
        NamespaceFilter.Add("", "")

        Dim t As Type = item.GetType
        Dim s As XmlSerializer = New XmlSerializer(t)
        Dim sResult As String
        Dim ms As MemoryStream = New MemoryStream
        Dim xtWriter As XmlTextWriter = New XmlTextWriter(ms, Encoding.UTF8)
        xtWriter.Formatting = System.Xml.Formatting.Indented
        xtWriter.Indentation = 2
        s.Serialize(xtWriter, item, NamespaceFilter)
        ms.Position = 0
        Dim stRead As StreamReader = New StreamReader(ms)
        sResult = stRead.ReadToEnd()

        ' Only the text after the declaration's closing "?>" is kept, and TrimStart removes the
        ' line break the indented writer puts after it.
        Dim intPosition As Integer = sResult.IndexOf("?>")
        Return sResult.Substring(intPosition + 2).TrimStart()
    End Function

#End Region
End Class
End Namespace
