' The SOAP proxy's completion delegates, one per operation.
Namespace wsPartsNet

    ''' <summary>
    ''' Each delegate takes the sender plus a CompletedEventArgs type named after its own operation.
    ''' </summary>
    Public Delegate Sub CheckArtikelCompletedEventHandler(ByVal sender As Object, ByVal e As CheckArtikelCompletedEventArgs)
    Public Delegate Sub GetKlantnrLevCompletedEventHandler(ByVal sender As Object, ByVal e As GetKlantnrLevCompletedEventArgs)
    Public Delegate Sub Send_A01CompletedEventHandler(ByVal sender As Object, ByVal e As Send_A01CompletedEventArgs)
    Public Delegate Sub Send_A03CompletedEventHandler(ByVal sender As Object, ByVal e As Send_A03CompletedEventArgs)
    Public Delegate Sub Send_A05CompletedEventHandler(ByVal sender As Object, ByVal e As Send_A05CompletedEventArgs)
    ''' <summary>
    ''' Send_A05_Short is an operation of its own with its own argument type, so Send_A05 handlers
    ''' do not fit it.
    ''' </summary>
    Public Delegate Sub Send_A05_ShortCompletedEventHandler(ByVal sender As Object, ByVal e As Send_A05_ShortCompletedEventArgs)
    Public Delegate Sub Send_B01CompletedEventHandler(ByVal sender As Object, ByVal e As Send_B01CompletedEventArgs)
    Public Delegate Sub Send_B03CompletedEventHandler(ByVal sender As Object, ByVal e As Send_B03CompletedEventArgs)

    ' The SOAP field ClientSoort (A0x); 0 is what an unset message sends.
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>
    Public Enum PnClientSoort
        ''' <summary>
        ''' The XmlType attribute places this enum in the service's XML namespace, and XML
        ''' serialization writes member names, so renaming Onbekend changes the text sent to the
        ''' service.
        ''' </summary>
        Onbekend = 0
    End Enum

End Namespace
