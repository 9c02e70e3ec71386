''' <summary>
''' Contract for recording one service call: name, URL, request and response XML, and a timestamp.
''' </summary>
Public Interface IDienstenLogger
    Sub LogDienst(dienst As String, url As String, aanvraagXml As String, antwoordXml As String, datumtijd As DateTime)
End Interface
