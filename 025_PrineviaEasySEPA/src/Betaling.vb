Imports System.Xml.Serialization
Imports Prinevia.EasySEPA.pain_001_001_03

''' <summary>
''' SEPA credit-transfer batch (pain.001.001.03) from one debtor account, the counterpart of
''' Incasso. CreateBatch returns the file as a UTF-8 string; the caller writes it.
''' </summary>
Public Class Betaling
    Public Property BatchID As String
    Public Property Uitvoerdatum As Date
    Public Property Debiteurnaam As String
    Public Property DebiteurIBAN As String
    Public Property DebiteurBIC As String
    ''' <summary>
    ''' Filled by AddSinglePaymentTransaction and written in insertion order by CreateBatch.
    ''' </summary>
    Private ReadOnly m_Transacties As New List(Of CreditTransferTransactionInformation10)

    Public Sub New(batchID As String, uitvoerdatum As Date, debiteurnaam As String, debiteurIBAN As String, debiteurBIC As String)
        Me.BatchID = batchID
        Me.Uitvoerdatum = uitvoerdatum
        Me.Debiteurnaam = debiteurnaam
        ' IBAN and BIC are uppercased with spaces removed, so "ab12 cd" becomes "AB12CD".
        Me.DebiteurIBAN = debiteurIBAN.ToUpper.Replace(" ", "")
        Me.DebiteurBIC = debiteurBIC.ToUpper.Replace(" ", "")
    End Sub

    ''' <summary>
    ''' Adds one payment; error codes as in Incasso: 1 amount, 2 IBAN, 3 no BIC.
    ''' </summary>
    Public Function AddSinglePaymentTransaction(betalingsID As String, crediteurnaam As String, crediteurIBAN As String,
                                                crediteurBIC As String, omschrijving As String, bedrag As Decimal) As ErrorMessage
        ' ErrorCode stays 0 when the payment is added.
        Dim errorMsg As New ErrorMessage
        crediteurIBAN = crediteurIBAN.ToUpper.Replace(" ", "")
        ' Checks run in order and the first failure wins; the amount range is inclusive, so 0.01
        ' is accepted and 0.009 gives code 1.
        If bedrag < 0.01D OrElse bedrag > 999999999.99D Then
            errorMsg.ErrorCode = 1
            errorMsg.e = "Ongeldig bedrag." & vbCrLf & "Het bedrag moet groter of gelijk zijn aan 0.01 en kleiner of gelijk zijn aan 999999999.99."
        ElseIf Not IBANCheck(crediteurIBAN) Then
            errorMsg.ErrorCode = 2
            errorMsg.e = "Ongeldig IBAN rekeningnummer."
        ElseIf String.IsNullOrWhiteSpace(crediteurBIC) Then
            errorMsg.ErrorCode = 3
            errorMsg.e = "Geen BIC ingevuld."
        Else
            ' Identifier, name and description are cut to 35, 70 and 140 characters; the amount is
            ' rounded to two decimals in EUR, and Agent normalises the BIC.
            m_Transacties.Add(New CreditTransferTransactionInformation10 With {
                .PmtId = New PaymentIdentification1 With {.EndToEndId = FixMaxLength(betalingsID, 35)},
                .Amt = New AmountType3Choice With {.InstdAmt = New ActiveOrHistoricCurrencyAndAmount With {.Ccy = "EUR", .Value = Math.Round(bedrag, 2)}},
                .CdtrAgt = Agent(crediteurBIC),
                .Cdtr = New PartyIdentification32 With {.Nm = FixMaxLength(crediteurnaam, 70)},
                .CdtrAcct = Account(crediteurIBAN),
                .RmtInf = New RemittanceInformation5 With {.Ustrd = {FixMaxLength(omschrijving, 140)}}
            })
        End If
        Return errorMsg
    End Function

    ''' <summary>
    ''' The batch as pain.001 XML; "" when there are no payments or the debtor IBAN fails (code 2).
    ''' </summary>
    Public Function CreateBatch(ByRef errorMsg As ErrorMessage) As String
        ' A new result replaces the caller's object on every call.
        errorMsg = New ErrorMessage
        If Not IBANCheck(DebiteurIBAN) Then
            errorMsg.ErrorCode = 2
            errorMsg.e = "Ongeldig IBAN rekeningnummer."
            Return ""
        End If
        ' With no payments the result is "" with ErrorCode 0, which tells the caller it is not an
        ' IBAN failure.
        If m_Transacties.Count = 0 Then Return ""

        ' The sum of the already rounded amounts; with a single payment instruction the same total
        ' goes in the header and in the instruction.
        Dim ctrlSum As Decimal = m_Transacties.Sum(Function(t) t.Amt.InstdAmt.Value)
        Dim debiteur As New PartyIdentification32 With {.Nm = FixMaxLength(Debiteurnaam, 70)}
        ' CreDtTm is now cut to the minute, so 14:37:52 is written as 14:37:00.
        Dim painDocument As New Document With {.CstmrCdtTrfInitn = New CustomerCreditTransferInitiationV03 With {
            .GrpHdr = New GroupHeader32 With {.MsgId = FixMaxLength(BatchID, 35), .CreDtTm = Now.Date.AddHours(Now.Hour).AddMinutes(Now.Minute),
                                              .NbOfTxs = CStr(m_Transacties.Count), .CtrlSum = ctrlSum, .InitgPty = debiteur},
            .PmtInf = {New PaymentInstructionInformation3 With {
                .PmtInfId = FixMaxLength(BatchID & "-B", 35), .BtchBookg = True, .NbOfTxs = CStr(m_Transacties.Count), .CtrlSum = ctrlSum,
                .PmtTpInf = New PaymentTypeInformation19 With {.SvcLvl = New ServiceLevel8Choice With {.Cd = "SEPA"}},
                .ReqdExctnDt = Uitvoerdatum.Date, .Dbtr = debiteur, .DbtrAcct = Account(DebiteurIBAN), .DbtrAgt = Agent(DebiteurBIC),
                .CdtTrfTxInf = m_Transacties.ToArray}}}}

        ' The XML is built in a string, but the declaration names utf-8 because this writer
        ' reports that encoding.
        Dim writerUtf8 As New StringWriterUtf8
        Call New XmlSerializer(GetType(Document)).Serialize(writerUtf8, painDocument)
        Return writerUtf8.ToString
    End Function

    Private Shared Function Account(iban As String) As CashAccount16
        Return New CashAccount16 With {.Id = New AccountIdentification4Choice With {.IBAN = iban}}
    End Function

    Private Shared Function Agent(bic As String) As BranchAndFinancialInstitutionIdentification4
        Return New BranchAndFinancialInstitutionIdentification4 With {.FinInstnId = New FinancialInstitutionIdentification7 With {.BIC = bic.ToUpper.Replace(" ", "")}}
    End Function
End Class
