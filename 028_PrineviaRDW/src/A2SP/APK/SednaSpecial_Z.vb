Option Strict On
Option Explicit On

Imports System.Xml

Namespace A2SP.APK
    Partial Class controleerSteekproefResponse

        ''' <summary>
        ''' Returns MyBase.Data(0) as it is, without parsing, so callers get exactly what the base
        ''' class holds.
        ''' </summary>
        Public Function RawXml() As String
            Return MyBase.Data(0)
        End Function

    End Class

    Partial Class controleerSteekproef
        'Zet de binnenkomende Xml als string in het controleerSteekproef.Request Element om in de SoapMessage.

        Public Sub SetRequestXml(xmlString As String)

            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' LoadXml throws an XmlException on malformed input before Request is touched, so a
            ' failed call leaves the earlier Request in place.
            xmlDoc.LoadXml(xmlString)
            ' Only the root element is kept, so a declaration or comments outside it are not sent.
            Me.Request = xmlDoc.DocumentElement
        End Sub
    End Class


    Partial Class opvoerenGoedkeur
        'Zet de binnenkomende Xml als string in het Request Element om in de SoapMessage. 

        Public Sub SetRequestXml(xmlString As String)

            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' This parses before it assigns, as in controleerSteekproef, so bad XML throws and
            ' Request stays unchanged.
            xmlDoc.LoadXml(xmlString)
            Me.Request = xmlDoc.DocumentElement
        End Sub
    End Class


    Partial Class opvoerenAfkeur
        'Zet de binnenkomende Xml als string in het Request Element om in de SoapMessage. 

        Public Sub SetRequestXml(xmlString As String)

            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' This parses before it assigns, so bad XML throws and Request stays unchanged.
            xmlDoc.LoadXml(xmlString)
            Me.Request = xmlDoc.DocumentElement
        End Sub
    End Class



    Partial Class opvragenGoedkeurResponse
        'Zet de binnenkomende Xml als string in het Response Element om in de SoapMessage. 

        Public Sub SetResponseXml(xmlString As String)

            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' Malformed XML throws here, before opvragenGoedkeurReturn is replaced.
            xmlDoc.LoadXml(xmlString)
            Me.opvragenGoedkeurReturn = xmlDoc.DocumentElement
        End Sub
    End Class

    Partial Class opvragenAfkeurResponse
        'Zet de binnenkomende Xml als string in het Response Element om in de SoapMessage. 

        Public Sub SetResponseXml(xmlString As String)

            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' Malformed XML throws here, before opvragenAfkeurReturn is replaced.
            xmlDoc.LoadXml(xmlString)
            Me.opvragenAfkeurReturn = xmlDoc.DocumentElement
        End Sub
    End Class


End Namespace
