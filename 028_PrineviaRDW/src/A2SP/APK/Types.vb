Namespace A2SP.APK

    ''' <summary>
    ''' Reply to an approval lookup. Elements marked IsNullable are written as nil when Nothing, so
    ''' every reference field here can come back as Nothing and must be checked before use.
    ''' </summary>
    <System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_OpvragenGoedkeur
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property kenteken As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property datumMelding As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property tijdMelding As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property teller As Cls_Backend_DataTypes_Rdw_Teller
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property transactiecode As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property keuringsinstantieNummer As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property geldigheidsduur As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property gebreken As Cls_Backend_DataTypes_Rdw_Gebrek()
        ''' <summary>
        ''' A plain Boolean with no nullable marking, so an absent element reads as False and can't
        ''' be told apart from an explicit False.
        ''' </summary>
        Public Property steekproef As Boolean
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property steekproefGegevens As Cls_Backend_DataTypes_Rdw_SteekproefGegevens
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property meldingSoort As String
        ''' <summary>
        ''' Nullable so that a reply without a message number stays distinct from number 0.
        ''' </summary>
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property meldingNummer As System.Nullable(Of Integer)
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property melding As String
    End Class

    ''' <summary>
    ''' Reply to a PIN change: the card number, plus the message kind, number and text that carry
    ''' the service's verdict.
    ''' </summary>
    <System.Xml.Serialization.SoapType([Namespace]:="https://rdwapi.example/Apk")>
    Public Class Backend_Apk_Result_WijzigenKeurmeesterPincode
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property keurmeesterPasnummer As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property meldingSoort As String
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property meldingNummer As System.Nullable(Of Integer)
        <System.Xml.Serialization.SoapElement(IsNullable:=True)> Public Property melding As String
    End Class

End Namespace
