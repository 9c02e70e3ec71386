Imports Prinevia.QuickORM.Legacy
Imports System.Text

''' <summary>
''' Een DocumentContainer is een container om verschillende soorten documenten te kunnen weergeven.
''' </summary>
<Serializable>
Public Class EwDocumentContainer

    ''' <summary>
    ''' Initialiseer een nieuwe instantie van de EwDocumentContainer.
    ''' </summary>
    Public Sub New()
        ' New containers default to PrintingSystemDocument, so a container whose type is never
        ' set is handled as that kind of document.
        Me.DocumentType = EwDocumentType.PrintingSystemDocument
    End Sub

    ''' <summary>
    ''' De ID wanneer hij in het archief is opgeslagen.
    ''' </summary>
    Public Property AfbeeldingArchiefID As Guid?

    ''' <summary>
    ''' Het soort document.
    ''' </summary>
    Public Property DocumentType As EwDocumentType

    ''' <summary>
    ''' De inhoud van het document.
    ''' </summary>
    Public Property Inhoud As Byte()

    ''' <summary>
    ''' Converteer een DocumentContainer tot een byte array.
    ''' </summary>
    ''' <param name="container">De DocumentContainer.</param>
    ''' <returns>Returns een byte array van de DocumentContainer.</returns>
    ''' <remarks>Het is het makkelijkst om eerst naar een xml-string te converteren en deze vervolgens naar een b yte array</remarks>
    Public Shared Function ToByteArray(container As EwDocumentContainer) As Byte()
        ' Encoding.Unicode is UTF-16 and GetBytes adds no byte order mark, so a 1000-character
        ' XML string gives 2000 bytes. FromByteArray must decode with the same encoding.
        Dim xmlString As String = IxnotiaXmlConvertor.ToXml(container)
        Return Encoding.Unicode.GetBytes(xmlString)
    End Function

    ''' <summary>
    ''' Converteer een Byte Array tot een EwDocumentContainer.
    ''' </summary>
    ''' <param name="bytes">De byte array.</param>
    ''' <returns>Een EwDocumentContainer.</returns>
    Public Shared Function FromByteArray(bytes As Byte()) As EwDocumentContainer
        ' Bytes written in any other encoding, such as UTF-8, will not decode to the original
        ' XML, and the conversion back will not yield the container.
        Dim xmlString As String = Encoding.Unicode.GetString(bytes)
        Return CType(IxnotiaXmlConvertor.FromXml(xmlString, GetType(EwDocumentContainer)), EwDocumentContainer)
    End Function

End Class
