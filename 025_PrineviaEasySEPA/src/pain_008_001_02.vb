Imports System.Xml.Serialization

' ISO 20022 pain.008.001.02 (SEPA direct debit) types, with the members Incasso uses.
Namespace pain_008_001_02

    ''' <summary>
    ''' Root of a direct-debit file; these types share names with pain_001_001_03 but live in their
    ''' own namespace and write the pain.008.001.02 XML namespace.
    ''' </summary>
    <XmlType([Namespace]:=Document.NS), XmlRoot([Namespace]:=Document.NS, IsNullable:=False)>
    Public Class Document
        Friend Const NS As String = "urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"
        Public CstmrDrctDbtInitn As CustomerDirectDebitInitiationV02
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class CustomerDirectDebitInitiationV02
        Public GrpHdr As GroupHeader39
        <XmlElement("PmtInf")> Public PmtInf As PaymentInstructionInformation4()
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class GroupHeader39
        Public MsgId As String
        Public CreDtTm As Date
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        ''' <summary>
        ''' XmlSerializer writes CtrlSum only when CtrlSumSpecified is True; the other ...Specified
        ''' fields below gate their element the same way, and they default to False, so the element
        ''' is omitted.
        ''' </summary>
        <XmlIgnore> Public CtrlSumSpecified As Boolean
        Public InitgPty As PartyIdentification32
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentInstructionInformation4
        Public PmtInfId As String
        ''' <summary>
        ''' The enum is written by member name, and DD is its only member.
        ''' </summary>
        Public PmtMtd As PaymentMethod2Code
        Public BtchBookg As Boolean
        <XmlIgnore> Public BtchBookgSpecified As Boolean
        Public NbOfTxs As String
        Public CtrlSum As Decimal
        <XmlIgnore> Public CtrlSumSpecified As Boolean
        Public PmtTpInf As PaymentTypeInformation20
        ''' <summary>
        ''' Written as a date only, without a time.
        ''' </summary>
        <XmlElement(DataType:="date")> Public ReqdColltnDt As Date
        Public Cdtr As PartyIdentification32
        Public CdtrAcct As CashAccount16
        Public CdtrAgt As BranchAndFinancialInstitutionIdentification4
        ''' <summary>
        ''' The creditor scheme reuses the party type, so the identification goes through
        ''' Party6Choice and its PrvtId branch.
        ''' </summary>
        Public CdtrSchmeId As PartyIdentification32
        <XmlElement("DrctDbtTxInf")> Public DrctDbtTxInf As DirectDebitTransactionInformation9()
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Enum PaymentMethod2Code
        DD
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentTypeInformation20
        Public SvcLvl As ServiceLevel8Choice
        Public LclInstrm As LocalInstrument2Choice
        ''' <summary>
        ''' With SeqTpSpecified False the sequence type is omitted, whatever value it holds.
        ''' </summary>
        Public SeqTp As SequenceType1Code
        <XmlIgnore> Public SeqTpSpecified As Boolean
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class ServiceLevel8Choice
        ''' <summary>
        ''' XmlChoiceIdentifier picks the element name from ItemElementName, so the same string is
        ''' written as Cd or as Prtry; the default enum value writes Cd.
        ''' </summary>
        <XmlElement("Cd", GetType(String)), XmlElement("Prtry", GetType(String)), XmlChoiceIdentifier("ItemElementName")>
        Public Item As String
        <XmlIgnore> Public ItemElementName As ItemChoiceType4
    End Class

    ''' <summary>
    ''' IncludeInSchema False keeps this enum out of the XML; it only selects the element name for
    ''' the choice fields.
    ''' </summary>
    <XmlType([Namespace]:=Document.NS, IncludeInSchema:=False)>
    Public Enum ItemChoiceType4
        Cd
        Prtry
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Class LocalInstrument2Choice
        ''' <summary>
        ''' Same Cd/Prtry choice as the service level, steered by its own enum.
        ''' </summary>
        <XmlElement("Cd", GetType(String)), XmlElement("Prtry", GetType(String)), XmlChoiceIdentifier("ItemElementName")>
        Public Item As String
        <XmlIgnore> Public ItemElementName As ItemChoiceType5
    End Class

    <XmlType([Namespace]:=Document.NS, IncludeInSchema:=False)>
    Public Enum ItemChoiceType5
        Cd
        Prtry
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Enum SequenceType1Code
        FRST
        RCUR
        FNAL
        OOFF
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Class PartyIdentification32
        Public Nm As String
        Public Id As Party6Choice
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class Party6Choice
        ''' <summary>
        ''' Only PersonIdentification5 is mapped, written as PrvtId; XmlSerializer throws when Item
        ''' holds any other type.
        ''' </summary>
        <XmlElement("PrvtId", GetType(PersonIdentification5))> Public Item As Object
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PersonIdentification5
        ''' <summary>
        ''' Each entry becomes a repeated Othr element.
        ''' </summary>
        <XmlElement("Othr")> Public Othr As GenericPersonIdentification1()
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class GenericPersonIdentification1
        Public Id As String
        Public SchmeNm As PersonIdentificationSchemeName1Choice
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PersonIdentificationSchemeName1Choice
        ''' <summary>
        ''' The scheme name is written as Cd or Prtry, chosen by ItemElementName.
        ''' </summary>
        <XmlElement("Cd", GetType(String)), XmlElement("Prtry", GetType(String)), XmlChoiceIdentifier("ItemElementName")>
        Public Item As String
        <XmlIgnore> Public ItemElementName As ItemChoiceType1
    End Class

    <XmlType([Namespace]:=Document.NS, IncludeInSchema:=False)>
    Public Enum ItemChoiceType1
        Cd
        Prtry
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Class CashAccount16
        Public Id As AccountIdentification4Choice
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class AccountIdentification4Choice
        ''' <summary>
        ''' Only a String is mapped, written as IBAN; the account number goes in as text.
        ''' </summary>
        <XmlElement("IBAN", GetType(String))> Public Item As Object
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
    Public Class DirectDebitTransactionInformation9
        Public PmtId As PaymentIdentification1
        Public InstdAmt As ActiveOrHistoricCurrencyAndAmount
        ''' <summary>
        ''' SLEV is the only member, and it is written only when ChrgBrSpecified is True.
        ''' </summary>
        Public ChrgBr As ChargeBearerType1Code
        <XmlIgnore> Public ChrgBrSpecified As Boolean
        Public DrctDbtTx As DirectDebitTransaction6
        Public DbtrAgt As BranchAndFinancialInstitutionIdentification4
        Public Dbtr As PartyIdentification32
        Public DbtrAcct As CashAccount16
        Public RmtInf As RemittanceInformation5
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class PaymentIdentification1
        Public EndToEndId As String
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class ActiveOrHistoricCurrencyAndAmount
        <XmlAttribute> Public Ccy As String
        ''' <summary>
        ''' Same layout as the credit-transfer amount: Ccy attribute, amount as element text.
        ''' </summary>
        <XmlText> Public Value As Decimal
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Enum ChargeBearerType1Code
        SLEV
    End Enum

    <XmlType([Namespace]:=Document.NS)>
    Public Class DirectDebitTransaction6
        Public MndtRltdInf As MandateRelatedInformation6
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class MandateRelatedInformation6
        Public MndtId As String
        ''' <summary>
        ''' The signature date is written as a date only, and only when DtOfSgntrSpecified is True.
        ''' </summary>
        <XmlElement(DataType:="date")> Public DtOfSgntr As Date
        <XmlIgnore> Public DtOfSgntrSpecified As Boolean
    End Class

    <XmlType([Namespace]:=Document.NS)>
    Public Class RemittanceInformation5
        ''' <summary>
        ''' Each string becomes its own Ustrd element.
        ''' </summary>
        <XmlElement("Ustrd")> Public Ustrd As String()
    End Class

End Namespace
