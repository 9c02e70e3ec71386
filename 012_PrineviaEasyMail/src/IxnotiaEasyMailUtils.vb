Imports System.Xml.Serialization

Public Class IxnotiaEasyMailUtils

  ''' <summary>
  ''' Reads the whole XML string and returns an Object the caller must cast to the requested type;
  ''' malformed XML or a wrong root element makes Deserialize throw.
  ''' </summary>
  Public Shared Function FromXml(ByVal xml As String, ByVal itemType As Type) As Object
    Dim serializer As New XmlSerializer(itemType)
    Dim item As Object
    Using textReader As New IO.StringReader(xml)
      item = serializer.Deserialize(textReader)
    End Using
    Return item
  End Function
  Public Shared Function ToXml(ByVal item As Object) As String

	' Serializes by the runtime type, so a subclass instance is written with its own properties.
	Dim serializer As New XmlSerializer(item.GetType)
	Dim memoryStream As New IO.MemoryStream
    Dim xmlWriterSettings As New System.Xml.XmlWriterSettings
    ' The XML declaration is left out and output is indented with two spaces.
    xmlWriterSettings.OmitXmlDeclaration = True
    xmlWriterSettings.ConformanceLevel = System.Xml.ConformanceLevel.Document
    xmlWriterSettings.CloseOutput = False
    xmlWriterSettings.Encoding = System.Text.Encoding.UTF8
    xmlWriterSettings.Indent = True
    xmlWriterSettings.IndentChars = "  "
    Dim xmlTextWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, xmlWriterSettings)
    serializer.Serialize(xmlTextWriter, item)
    ' The stream is rewound so ReadToEnd returns the whole written document.
    memoryStream.Position = 0
	Dim streamReader As New IO.StreamReader(memoryStream)
	Return streamReader.ReadToEnd
End Function

End Class
