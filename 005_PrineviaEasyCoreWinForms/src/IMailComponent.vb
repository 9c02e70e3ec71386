''' <summary>
''' Sends mail either without arguments or with a bestandsnaam and a byte array.
''' </summary>
Public Interface IMailComponent
    Sub SendMail()
    Sub SendMail(bestandsnaam As String, data As Byte())
End Interface
