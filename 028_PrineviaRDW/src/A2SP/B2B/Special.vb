Option Strict On
Option Explicit On

Imports System.Xml

Namespace A2SP.B2B

    'B2B_Z
    Partial Class raadplegenOpstKoperResponse
        'Methode waarmee we XMLString meegeven.
        'Merk op dat we hier niet meer werken met MyBase.Data(0) zoals bij de boodschapen.

        Public Function LoadXml(xmlString As String) As XmlElement
            ' Each call builds its own document and the returned element belongs to it. Use
            ' ImportNode before adding the element to another XmlDocument.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            ' Malformed XML throws an XmlException here and nothing is returned.
            xmlDoc.LoadXml(xmlString)

            Return xmlDoc.DocumentElement
        End Function

    End Class

    Partial Class raadplegenOpstVerkoperResponse
        'Methode waarmee we XMLString meegeven.
        'Merk op dat we hier niet meer werken met MyBase.Data(0) zoals bij de boodschapen.

        Public Function LoadXml(xmlString As String) As XmlElement
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(xmlString)

            Return xmlDoc.DocumentElement
        End Function

    End Class

    Partial Class raadplegenOpstKoperResponse

        Public Overloads Sub setResponseXml(xmlString As String)
            ' Parsing runs before the assignment, so bad XML leaves raadplegenOpstKoperReturn
            ' unchanged.
            Me.raadplegenOpstKoperReturn = LoadXml(xmlString)

        End Sub
    End Class

    Partial Class raadplegenOpstVerkoperResponse

        Public Overloads Sub setResponseXml(xmlString As String)
            ' Parsing runs before the assignment, so bad XML leaves raadplegenOpstVerkoperReturn
            ' unchanged.
            Me.raadplegenOpstVerkoperReturn = LoadXml(xmlString)

        End Sub
    End Class

    Partial Class raadplegenOpstKoper

        Public Sub SetRequestXml(xmlString As String)
            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(xmlString)
            ' Only the root element is stored, and anything outside it is dropped.
            Me.request = xmlDoc.DocumentElement
        End Sub
    End Class

    Partial Class raadplegenOpstVerkoper

        Public Sub SetRequestXml(xmlString As String)
            ' Convert the xml string to an XmlElement.
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(xmlString)
            Me.request = xmlDoc.DocumentElement
        End Sub
    End Class

End Namespace
