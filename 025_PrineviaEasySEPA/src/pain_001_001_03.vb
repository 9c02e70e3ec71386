Imports System.Xml.Serialization

' ISO 20022 pain.001.001.03 (SEPA credit transfer) types, with the members Betaling uses.
Namespace pain_001_001_03

    ''' <summary>
    ''' XmlSerializer writes public fields in declaration order, so the field order of each class
    ''' here is the element order in the file.
    ''' </summary>
    <XmlType([Namespace]:=Document.NS), XmlRoot([Namespace]:=Document.NS, IsNullable:=False)>
    Public Class Document
        ''' <summary>
        ''' Every type uses this namespace, so the whole document is written in the pain.001.001.03
        ''' namespace.
        ''' </summary>
        Friend Const NS As String = "urn:iso:std:iso:20022:tech:xsd:pain.001.001.03"
        Public CstmrCdtTrfInitn As CustomerCreditTransferInitiationV03
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class CustomerCreditTransferInitiationV03
        Public GrpHdr As GroupHeader32
        ''' <summary>
        ''' XmlElement on the array writes each entry as its own PmtInf element, with no wrapping
        ''' element.
        ''' </summary>
        <XmlElement("PmtInf")> Public PmtInf As PaymentInstructionInformation3()
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class GroupHeader32
        Public MsgId As String
        ''' <summary>
        ''' Written as a full dateTime, unlike ReqdExctnDt.
        ''' </summary>
        Public CreDtTm As Date
        ''' <summary>
        ''' The count is written as text; Betaling fills it from the number of transactions.
        ''' </summary>
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        Public InitgPty As PartyIdentification32
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentInstructionInformation3
        Public PmtInfId As String
        ''' <summary>
        ''' Betaling never sets this, so every instruction is written with TRF; ChrgBr below
        ''' likewise always holds SLEV.
        ''' </summary>
        Public PmtMtd As String = "TRF"
        Public BtchBookg As Boolean
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        Public PmtTpInf As PaymentTypeInformation19
        ''' <summary>
        ''' DataType "date" writes only the date part of the execution date.
        ''' </summary>
        <XmlElement(DataType:="date")> Public ReqdExctnDt As Date
        Public Dbtr As PartyIdentification32
        Public DbtrAcct As CashAccount16
        Public DbtrAgt As BranchAndFinancialInstitutionIdentification4
        Public ChrgBr As String = "SLEV"
        ''' <summary>
        ''' Like PmtInf, each transaction becomes a repeated CdtTrfTxInf element without a wrapper.
        ''' </summary>
        <XmlElement("CdtTrfTxInf")> Public CdtTrfTxInf As CreditTransferTransactionInformation10()
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentTypeInformation19
        Public SvcLvl As ServiceLevel8Choice
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class ServiceLevel8Choice
        Public Cd As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PartyIdentification32
        Public Nm As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class CashAccount16
        Public Id As AccountIdentification4Choice
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class AccountIdentification4Choice
        Public IBAN As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class BranchAndFinancialInstitutionIdentification4
        Public FinInstnId As FinancialInstitutionIdentification7
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class FinancialInstitutionIdentification7
        Public BIC As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class CreditTransferTransactionInformation10
        Public PmtId As PaymentIdentification1
        Public Amt As AmountType3Choice
        Public CdtrAgt As BranchAndFinancialInstitutionIdentification4
        Public Cdtr As PartyIdentification32
        Public CdtrAcct As CashAccount16
        Public RmtInf As RemittanceInformation5
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentIdentification1
        Public EndToEndId As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class AmountType3Choice
        Public InstdAmt As ActiveOrHistoricCurrencyAndAmount
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class ActiveOrHistoricCurrencyAndAmount
        ''' <summary>
        ''' The currency is written as an attribute and the amount as the element text, e.g.
        ''' &lt;InstdAmt Ccy="EUR"&gt;12.50&lt;/InstdAmt&gt;.
        ''' </summary>
        <XmlAttribute> Public Ccy As String
        <XmlText> Public Value As Decimal
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class RemittanceInformation5
        ''' <summary>
        ''' Each string becomes its own Ustrd element; Betaling supplies exactly one.
        ''' </summary>
        <XmlElement("Ustrd")> Public Ustrd As String()
    End Class

End Namespace
