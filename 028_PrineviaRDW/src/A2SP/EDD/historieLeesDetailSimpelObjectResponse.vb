' Reads the response's first Data entry as an XML element and parses its text content as JSON into
' a VCPS2000.
Option Strict On
Option Explicit On

Imports Newtonsoft.Json

Namespace A2SP.EDD

    Partial Class historieLeesDetailSimpelObjectResponse
        Public Function RawJson() As String
            Return (DirectCast(Data(0), System.Xml.XmlElement)).InnerText
        End Function
        ''' <summary>
        ''' Deserializes again on every read; nothing is cached between reads.
        ''' </summary>
        Public ReadOnly Property Detail As VCPS2000
            Get
                Return JsonConvert.DeserializeObject(Of VCPS2000)(RawJson())
            End Get


        End Property

    End Class

End Namespace
