' Collects SEPA direct-debit transactions for one creditor and serializes them into a
' pain.008.001.02 XML string through XmlSerializer. AddSinglePaymentTransaction validates and
' builds each debtor transaction, then stores it in one of twelve lists keyed by scheme (CORE,
' COR1, B2B) and sequence type (FRST, RCUR, FNAL, OOFF); these lists are the state shared between
' adding and generating. CreateBatch later turns the lists of one scheme, or of one scheme and
' sequence type, into payment-information blocks through FillPaymentInformation, totals them in a
' group header through FillGroupHeader and serializes the document. Errors travel in an
' ErrorMessage whose ErrorCode is nonzero on failure; each Fill helper replaces it with a new
' instance, so it must be checked after every step. Transactions stay queued across CreateBatch
' calls until ClearTransactions empties them.
Imports System.Xml.Serialization

''' <SUMMARY>
''' Deze class is bedoeld om SEPA bestanden te genereren ten behoeve van rekeninghouders.
''' Bestanden worden aangemaakt als een UTF-8-string.
''' </SUMMARY>
Public Class Incasso
    ''' <SUMMARY>
    ''' Om het batchnummer netjes op te slaan
    ''' </SUMMARY>
    Public Property BatchID As String
    ''' <SUMMARY>
    ''' Om de uitvoerdatum netjes op te slaan
    ''' </SUMMARY>
    Public Property Uitvoerdatum As Date = Now.Date.AddHours(Now.Hour).AddMinutes(Now.Minute)
    ''' <SUMMARY>
    ''' Om de eigen naam netjes op te slaan
    ''' </SUMMARY>
    Public Property Eigennaam As String
    ''' <SUMMARY>
    ''' Om de eigen IBAN constructie netjes op te slaan
    ''' </SUMMARY>
    Public Property EigenIBAN As String
    ''' <SUMMARY>
    ''' Om de eigen BIC netjes op te slaan
    ''' </SUMMARY>
    Public Property EigenBIC As String
    ''' <SUMMARY>
    ''' Om de eigen CID netjes op te slaan
    ''' </SUMMARY>
    Public Property EigenCID As String
    ''' <SUMMARY>
    ''' SEPA bestand
    ''' </SUMMARY>
    Private m_CustomerDirectDebitInitiation As pain_008_001_02.CustomerDirectDebitInitiationV02
    ''' <SUMMARY>
    ''' SEPA betaal informatie
    ''' </SUMMARY>
    Private m_PaymentInformations As New List(Of pain_008_001_02.PaymentInstructionInformation4)
    ''' <SUMMARY>
    ''' CORE_FRST = First-time CORE transacties
    ''' </SUMMARY>
    Private m_DDTIs_CORE_FRST As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' CORE_RCUR = Recurring CORE transacties
    ''' </SUMMARY>
    Private m_DDTIs_CORE_RCUR As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' CORE_FNAL = Last-time CORE transacties
    ''' </SUMMARY>
    Private m_DDTIs_CORE_FNAL As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' CORE_OOFF = Einmalige CORE transacties
    ''' </SUMMARY>
    Private m_DDTIs_CORE_OOFF As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' COR1_FRST = First-time COR1 transacties
    ''' </SUMMARY>
    Private m_DDTIs_COR1_FRST As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' COR1_RCUR = Recurring COR1 transacties
    ''' </SUMMARY>
    Private m_DDTIs_COR1_RCUR As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' COR1_FNAL = Last-time COR1 transacties
    ''' </SUMMARY>
    Private m_DDTIs_COR1_FNAL As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' COR1_OOFF = Einmalige COR1 transacties
    ''' </SUMMARY>
    Private m_DDTIs_COR1_OOFF As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' B2B_FRST = First-time B2B transacties
    ''' </SUMMARY>
    Private m_DDTIs_B2B_FRST As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' B2B_RCUR = Recurring B2B transacties
    ''' </SUMMARY>
    Private m_DDTIs_B2B_RCUR As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' B2B_FNAL = Last-time B2B transacties
    ''' </SUMMARY>
    Private m_DDTIs_B2B_FNAL As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)
    ''' <SUMMARY>
    ''' B2B_OOFF = Einmalige B2B transacties
    ''' </SUMMARY>
    Private m_DDTIs_B2B_OOFF As New List(Of pain_008_001_02.DirectDebitTransactionInformation9)

    ''' <summary>
    ''' Scheme codes. The member name, through ToString, is written into payment and message IDs
    ''' such as "B42-COR1-RCUR-B", so renaming a member changes the generated IDs; the two-argument
    ''' CreateBatch treats any value other than COR1 and B2B as CORE.
    ''' </summary>
    Public Enum IncassoType
        CORE
        COR1
        B2B
    End Enum

    ''' <SUMMARY>
    ''' Geef een lijst met alle beschikbare incassomodi terug.
    ''' </SUMMARY>
    ''' <RETURNS>Een lijst met incassomodi.</RETURNS>
    Public Shared Function GetIncassoModi() As List(Of KeyValuePair(Of String, String))
        ' Pairs a Dutch display label with a sequence code; each code is a string
        ' GetIncassoModusAsType maps to its own enum value, so a UI can show the label and pass
        ' the code back.
        Return New List(Of KeyValuePair(Of String, String)) From {
            New KeyValuePair(Of String, String)("Eerste keer", "FRST"),
            New KeyValuePair(Of String, String)("Vervolgend", "RCUR"),
            New KeyValuePair(Of String, String)("Laatste keer", "FNAL"),
            New KeyValuePair(Of String, String)("Eenmalig", "OOFF")
        }
    End Function

    ''' <SUMMARY>
    ''' Zet een incassomodus van string naar SequenceType1Code.
    ''' <PARAM NAME="strIncassoModus">De incassomodus als string.</PARAM>
    ''' <RETURNS>Een object van het type SequenceType1Code.</RETURNS>
    ''' </SUMMARY>
    Public Shared Function GetIncassoModusAsType(strIncassoModus As String) As pain_008_001_02.SequenceType1Code
        ' Assigning Nothing to an enum result gives its zero value; every branch below overwrites
        ' it.
        GetIncassoModusAsType = Nothing

        ' Matching is case-insensitive through ToUpper, so "frst" gives FRST; a Nothing argument
        ' throws on ToUpper.
        If strIncassoModus.ToUpper = "FRST" Then
            GetIncassoModusAsType = pain_008_001_02.SequenceType1Code.FRST
        ElseIf strIncassoModus.ToUpper = "FNAL" Then
            GetIncassoModusAsType = pain_008_001_02.SequenceType1Code.FNAL
        ElseIf strIncassoModus.ToUpper = "OOFF" Then
            GetIncassoModusAsType = pain_008_001_02.SequenceType1Code.OOFF
        Else
            ' RCUR is the fallback branch: "RCUR" lands here, but so does any unmatched text such
            ' as "xyz", which is then treated as a recurring debit.
            GetIncassoModusAsType = pain_008_001_02.SequenceType1Code.RCUR
        End If
    End Function

    ''' <summary>
    ''' Stores the creditor data that every CreateBatch call uses. The date passed here replaces the
    ''' property default, which is the current time cut to the minute.
    ''' </summary>
    Public Sub New(batchID As String, uitvoerdatum As Date, eigennaam As String, eigenIBAN As String, eigenBIC As String, eigenCID As String)
        Me.BatchID = batchID
        Me.Uitvoerdatum = uitvoerdatum
        Me.Eigennaam = eigennaam
        ' IBAN, BIC and CID are upper-cased with spaces removed, e.g. "nl12 abcd 0123" becomes
        ' "NL12ABCD0123"; a Nothing argument throws on ToUpper. Later code normalizes these values
        ' again, which leaves them unchanged.
        Me.EigenIBAN = eigenIBAN.ToUpper.Replace(" ", "")
        Me.EigenBIC = eigenBIC.ToUpper.Replace(" ", "")
        Me.EigenCID = eigenCID.ToUpper.Replace(" ", "")

        ' Starts the instance with empty transaction lists, the same reset that ClearTransactions
        ' performs.
        m_PaymentInformations.Clear()
        m_DDTIs_CORE_FRST.Clear()
        m_DDTIs_CORE_RCUR.Clear()
        m_DDTIs_CORE_FNAL.Clear()
        m_DDTIs_CORE_OOFF.Clear()
        m_DDTIs_COR1_FRST.Clear()
        m_DDTIs_COR1_RCUR.Clear()
        m_DDTIs_COR1_FNAL.Clear()
        m_DDTIs_COR1_OOFF.Clear()
        m_DDTIs_B2B_FRST.Clear()
        m_DDTIs_B2B_RCUR.Clear()
        m_DDTIs_B2B_FNAL.Clear()
        m_DDTIs_B2B_OOFF.Clear()
    End Sub

    ''' <SUMMARY>
    ''' Genereert een SEPA-betaalbestand.
    ''' <PARAM NAME="errorMsg">Foutbericht, wordt standaard geleegd aan het begin van de functie en gevuld bij het tegenkomen van een error.</PARAM>
    ''' <RETURNS>String in goede formaat voor het bestand.</RETURNS>
    ''' </SUMMARY>
    Public Function CreateBatch(ByRef errorMsg As ErrorMessage, incassoType As IncassoType) As String
        ' The empty string is what comes back on every failure path and when no transaction of the
        ' chosen scheme is queued.
        CreateBatch = ""

        'Pak de juiste PaymentInstructionInformation waarin de juiste transacties vastliggen aan de hand van het incassoType
        Dim herhalingen = {pain_008_001_02.SequenceType1Code.FRST, pain_008_001_02.SequenceType1Code.RCUR, pain_008_001_02.SequenceType1Code.FNAL, pain_008_001_02.SequenceType1Code.OOFF}
        ' buckets is indexed in step with herhalingen: index 0 FRST, 1 RCUR, 2 FNAL, 3 OOFF, so
        ' both arrays must keep the same order. Any incassoType other than COR1 or B2B uses the
        ' CORE lists.
        Dim buckets As List(Of pain_008_001_02.DirectDebitTransactionInformation9)()
        Select Case incassoType
            Case IncassoType.COR1
                buckets = {m_DDTIs_COR1_FRST, m_DDTIs_COR1_RCUR, m_DDTIs_COR1_FNAL, m_DDTIs_COR1_OOFF}
            Case IncassoType.B2B
                buckets = {m_DDTIs_B2B_FRST, m_DDTIs_B2B_RCUR, m_DDTIs_B2B_FNAL, m_DDTIs_B2B_OOFF}
            Case Else
                buckets = {m_DDTIs_CORE_FRST, m_DDTIs_CORE_RCUR, m_DDTIs_CORE_FNAL, m_DDTIs_CORE_OOFF}
        End Select
        Dim allPayments As New List(Of pain_008_001_02.PaymentInstructionInformation4)
        ' Builds one payment-information block per sequence type. With BatchID "B42" and COR1, the
        ' second pass gets ID "B42-COR1-RCUR-B" and the COR1 RCUR list. The collection date is
        ' Uitvoerdatum cut to the minute, e.g. 09:15:42 becomes 09:15:00.
        For i = 0 To herhalingen.Length - 1
            Dim payment = FillPaymentInformation(BatchID & "-" & incassoType.ToString & "-" & herhalingen(i).ToString & "-B", Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                 buckets(i), herhalingen(i), incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg)
            ' FillPaymentInformation replaces errorMsg on each call, so the check must follow
            ' every call. An invalid creditor IBAN (code 2) or CID (code 4) is reported even when
            ' the lists are empty, and any error ends the whole batch with an empty string.
            If errorMsg.ErrorCode <> 0 Then Return ""
            ' An empty list yields Nothing without an error, so sequence types with no
            ' transactions are left out of the file.
            If payment IsNot Nothing Then allPayments.Add(payment)
        Next
        ' Keeps only blocks whose local-instrument code matches incassoType; every block here was
        ' built with that same type, so for the three enum members nothing is removed.
        Dim currPayments As List(Of pain_008_001_02.PaymentInstructionInformation4) = SplitPaymentType(allPayments, incassoType)

        ' The payments are built from the buckets of this scheme. When all buckets are empty,
        ' the method returns an empty string with ErrorCode 0.
        If currPayments IsNot Nothing AndAlso currPayments.Count > 0 Then
            ' Assembles the pain.008 document: the group header, then the payment blocks in FRST,
            ' RCUR, FNAL, OOFF order.
            Dim painDocument = New pain_008_001_02.Document
            m_CustomerDirectDebitInitiation = New pain_008_001_02.CustomerDirectDebitInitiationV02
            ' The message ID is BatchID and scheme with no separator, e.g. "B42COR1".
            ' FillGroupHeader replaces errorMsg with its own result, so after this line the caller
            ' sees the outcome of the header step.
            m_CustomerDirectDebitInitiation.GrpHdr = FillGroupHeader(BatchID & incassoType.ToString, Eigennaam, currPayments, errorMsg)
            m_CustomerDirectDebitInitiation.PmtInf = currPayments.ToArray
            painDocument.CstmrDrctDbtInitn = m_CustomerDirectDebitInitiation

            ' XmlSerializer writes the encoding in the XML declaration from the TextWriter's
            ' Encoding property, so the declared encoding of the returned string depends on
            ' StringWriterUtf8.
            Dim ser = New XmlSerializer(painDocument.GetType)
            Dim writerUtf8 = New StringWriterUtf8

            ser.Serialize(writerUtf8, painDocument)
            CreateBatch = writerUtf8.ToString
        End If
    End Function

    ''' <SUMMARY>
    ''' Genereert een SEPA-betaalbestand.
    ''' <PARAM NAME="errorMsg">Foutbericht, wordt standaard geleegd aan het begin van de functie en gevuld bij het tegenkomen van een error.</PARAM>
    ''' <PARAM NAME="incassoType">Incassotype (CORE / COR1 / B2B) die aangaat voor onze transactie.</PARAM>
    ''' <PARAM NAME="herhalingsType">Type herhalingsdebet.</PARAM>
    ''' <RETURNS>String in goede formaat voor het bestand.</RETURNS>
    ''' </SUMMARY>
    Public Function CreateBatch(ByRef errorMsg As ErrorMessage, incassoType As IncassoType, herhalingsType As pain_008_001_02.SequenceType1Code) As String
        ' Builds a file for one scheme and one sequence type only; nothing is returned unless the
        ' matching list has transactions.
        CreateBatch = ""
        Dim currPayments As New List(Of pain_008_001_02.PaymentInstructionInformation4)
        ' Payment ID, e.g. "B42-B2B-FNAL-B" for BatchID "B42", B2B and FNAL.
        Dim currBatchID = BatchID & "-" & incassoType.ToString & "-" & herhalingsType.ToString & "-B"

        ' The outer Select picks the sequence type and the inner one the scheme; together they
        ' choose exactly one of the twelve lists. A value outside the enum members matches no
        ' Case, leaves currPayments empty and makes the method return an empty string.
        Select Case herhalingsType
            Case pain_008_001_02.SequenceType1Code.FRST
                Select Case incassoType
                    Case IncassoType.CORE
                        ' Each Add may add Nothing, because FillPaymentInformation returns Nothing
                        ' for an empty list or a failed creditor IBAN or CID check; the guard
                        ' below catches that.
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_CORE_FRST, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.COR1
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_COR1_FRST, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.B2B
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_B2B_FRST, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                End Select
            Case pain_008_001_02.SequenceType1Code.RCUR
                Select Case incassoType
                    Case IncassoType.CORE
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_CORE_RCUR, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.COR1
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_COR1_RCUR, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.B2B
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_B2B_RCUR, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                End Select
            Case pain_008_001_02.SequenceType1Code.FNAL
                Select Case incassoType
                    Case IncassoType.CORE
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_CORE_FNAL, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.COR1
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_COR1_FNAL, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.B2B
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_B2B_FNAL, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                End Select
            Case pain_008_001_02.SequenceType1Code.OOFF
                Select Case incassoType
                    Case IncassoType.CORE
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_CORE_OOFF, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.COR1
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_COR1_OOFF, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                    Case IncassoType.B2B
                        currPayments.Add(FillPaymentInformation(currBatchID, Eigennaam, EigenIBAN.ToUpper, EigenBIC.ToUpper, EigenCID.ToUpper,
                                                                m_DDTIs_B2B_OOFF, herhalingsType, incassoType, Uitvoerdatum.Date.AddHours(Uitvoerdatum.Hour).AddMinutes(Uitvoerdatum.Minute), errorMsg))
                End Select
        End Select

        ' When a Case matched, the list holds exactly one entry, so the currPayments(0) test is
        ' what detects an empty transaction list. ErrorCode catches validation failures, including
        ' an amount error that still returned a block.
        If errorMsg.ErrorCode = 0 AndAlso currPayments IsNot Nothing AndAlso currPayments.Count > 0 AndAlso currPayments(0) IsNot Nothing Then
            Dim painDocument = New pain_008_001_02.Document
            m_CustomerDirectDebitInitiation = New pain_008_001_02.CustomerDirectDebitInitiationV02
            ' Unlike the two-argument overload, this message ID keeps the dashes and drops "-B",
            ' e.g. "B42-B2B-FNAL".
            m_CustomerDirectDebitInitiation.GrpHdr = FillGroupHeader(BatchID & "-" & incassoType.ToString & "-" & herhalingsType.ToString, Eigennaam, currPayments, errorMsg)
            ' PmtInf holds exactly one block here.
            m_CustomerDirectDebitInitiation.PmtInf = currPayments.ToArray
            painDocument.CstmrDrctDbtInitn = m_CustomerDirectDebitInitiation

            Dim ser = New XmlSerializer(painDocument.GetType)
            Dim writerUtf8 = New StringWriterUtf8

            ' Same serialization path as the other overload; the returned string is the whole XML
            ' document.
            ser.Serialize(writerUtf8, painDocument)
            CreateBatch = writerUtf8.ToString
        End If
    End Function

    ''' <SUMMARY>
    ''' Splitst de informatie in CORE, COR1 of B2B
    ''' <PARAM NAME="payments">Lijst met PaymentInstructionInformation</PARAM>
    ''' <PARAM NAME="incassoType">Incassotype (CORE / COR1 / B2B)</PARAM>
    ''' </SUMMARY>
    Private Function SplitPaymentType(payments As List(Of pain_008_001_02.PaymentInstructionInformation4), incassoType As IncassoType) As List(Of pain_008_001_02.PaymentInstructionInformation4)
        ' Filters on the code in PmtTpInf.LclInstrm.Item, which FillPaymentInformation sets to
        ' "CORE", "COR1" or "B2B"; changing those literals there would make this filter drop
        ' blocks.
        Dim result As New List(Of pain_008_001_02.PaymentInstructionInformation4)
        If payments IsNot Nothing AndAlso payments.Count > 0 Then
            For Each paymentItem In payments
                ' Blocks without a code are skipped rather than treated as CORE. The comparison is
                ' case-insensitive, so "cor1" still matches COR1, and the input order is kept.
                If Not String.IsNullOrEmpty(paymentItem.PmtTpInf.LclInstrm.Item) Then
                    If incassoType = IncassoType.CORE AndAlso paymentItem.PmtTpInf.LclInstrm.Item.ToUpper = "CORE" Then
                        result.Add(paymentItem)
                    ElseIf incassoType = IncassoType.COR1 AndAlso paymentItem.PmtTpInf.LclInstrm.Item.ToUpper = "COR1" Then
                        result.Add(paymentItem)
                    ElseIf incassoType = IncassoType.B2B AndAlso paymentItem.PmtTpInf.LclInstrm.Item.ToUpper = "B2B" Then
                        result.Add(paymentItem)
                    End If
                End If
            Next
        End If
        ' A Nothing or empty input returns an empty list, not Nothing.
        Return result
    End Function

    ''' <SUMMARY>
    ''' Splitst de informatie in SequenceTypen
    ''' <PARAM NAME="payments">Lijst met PaymentInstructionInformation</PARAM>
    ''' <PARAM NAME="herhaling">Herhalingstype (FRST/ RCUR / FNAL / OOFF)</PARAM>
    ''' </SUMMARY>
    Private Function SplitReoccurence(payments As List(Of pain_008_001_02.PaymentInstructionInformation4), herhaling As pain_008_001_02.SequenceType1Code) As List(Of pain_008_001_02.PaymentInstructionInformation4)
        ' Keeps, in input order, the blocks whose sequence type equals herhaling; a Nothing or
        ' empty input gives an empty list.
        Dim result As New List(Of pain_008_001_02.PaymentInstructionInformation4)
        If payments IsNot Nothing AndAlso payments.Count > 0 Then
            For Each paymentItem In payments
                If paymentItem.PmtTpInf.SeqTp = herhaling Then
                    result.Add(paymentItem)
                End If
            Next
        End If
        Return result
    End Function

    ''' <SUMMARY>
    ''' Verwijder alle Transacties
    ''' </SUMMARY>
    Public Sub ClearTransactions()
        ' Empties all twelve scheme and sequence lists, so a following CreateBatch returns an
        ' empty string until new transactions are added.
        m_PaymentInformations.Clear()
        m_DDTIs_CORE_FRST.Clear()
        m_DDTIs_CORE_RCUR.Clear()
        m_DDTIs_CORE_FNAL.Clear()
        m_DDTIs_CORE_OOFF.Clear()
        m_DDTIs_COR1_FRST.Clear()
        m_DDTIs_COR1_RCUR.Clear()
        m_DDTIs_COR1_FNAL.Clear()
        m_DDTIs_COR1_OOFF.Clear()
        m_DDTIs_B2B_FRST.Clear()
        m_DDTIs_B2B_RCUR.Clear()
        m_DDTIs_B2B_FNAL.Clear()
        m_DDTIs_B2B_OOFF.Clear()
    End Sub

    ''' <SUMMARY>
    ''' Voeg alle informatie van de transactie samen met de eigen informatie van de gebruiker toe aan de SEPA.
    ''' <PARAM NAME="betalingsID">Unieke betalings(batch-)ID.</PARAM>
    ''' <PARAM NAME="debiteurnaam">Naam van de debiteur.</PARAM>
    ''' <PARAM NAME="debiteurIBAN">IBAN rekeningnummer van de debiteur.</PARAM>
    ''' <PARAM NAME="debiteurBIC">BIC relatie ID van de debiteur.</PARAM>
    ''' <PARAM NAME="omschrijving">Betalingsverplichting waar de debiteur de betaling voor moet doen.</PARAM>
    ''' <PARAM NAME="bedrag">Het te betalen bedrag.</PARAM>
    ''' <PARAM NAME="incassoHerhalingsType">Het type herhalingsdebet.</PARAM>
    ''' <PARAM NAME="incassoType">Incassotype (CORE / COR1 / B2B) die aangaat voor onze transactie.</PARAM>
    ''' <PARAM NAME="mandaatNr">Unieke nummer van het debiteurmandaat.</PARAM>
    ''' <PARAM NAME="mandaatDatum">Datum ondertekening van het debiteurmandaat.</PARAM>
    ''' </SUMMARY>
    Public Function AddSinglePaymentTransaction(betalingsID As String,
                                                debiteurnaam As String,
                                                debiteurIBAN As String,
                                                debiteurBIC As String,
                                                omschrijving As String,
                                                bedrag As Decimal,
                                                incassoHerhalingsType As pain_008_001_02.SequenceType1Code,
                                                incassoType As IncassoType,
                                                mandaatNr As String,
                                                mandaatDatum As Date) As ErrorMessage
        ' Validation comes before storage: the transaction is built by
        ' FillDebitTransferTransactionInformation and stored only when ErrorCode is 0. The
        ' ErrorMessage created here is replaced inside that call.
        Dim errorMsg = New ErrorMessage
        ' The end-to-end ID appends scheme and sequence type, e.g. "P7" with CORE and OOFF gives
        ' "P7-CORE-OOFF", and is passed through FixMaxLength with limit 35. Debtor IBAN and BIC
        ' are upper-cased with spaces removed first.
        Dim debitTransfer = FillDebitTransferTransactionInformation(betalingsID & "-" & incassoType.ToString & "-" & incassoHerhalingsType.ToString,
                                                                    debiteurnaam, mandaatNr, mandaatDatum, bedrag, debiteurIBAN.ToUpper.Replace(" ", ""),
                                                                    debiteurBIC.ToUpper.Replace(" ", ""), omschrijving, errorMsg)

        ' A missing BIC still produces a transaction object but sets ErrorCode 3, so it is dropped
        ' here. The lists do not check for duplicates, so the same transaction added twice is
        ' stored twice.
        If errorMsg.ErrorCode = 0 Then
            ' Routes into one of the twelve lists by sequence type and scheme. A value outside the
            ' enum members matches no Case, so nothing is stored while the returned ErrorCode
            ' stays 0.
            Select Case incassoHerhalingsType
                Case pain_008_001_02.SequenceType1Code.OOFF
                    Select Case incassoType
                        Case IncassoType.CORE
                            m_DDTIs_CORE_OOFF.Add(debitTransfer)
                        Case IncassoType.COR1
                            m_DDTIs_COR1_OOFF.Add(debitTransfer)
                        Case IncassoType.B2B
                            m_DDTIs_B2B_OOFF.Add(debitTransfer)
                    End Select
                Case pain_008_001_02.SequenceType1Code.FRST
                    Select Case incassoType
                        Case IncassoType.CORE
                            m_DDTIs_CORE_FRST.Add(debitTransfer)
                        Case IncassoType.COR1
                            m_DDTIs_COR1_FRST.Add(debitTransfer)
                        Case IncassoType.B2B
                            m_DDTIs_B2B_FRST.Add(debitTransfer)
                    End Select
                Case pain_008_001_02.SequenceType1Code.FNAL
                    Select Case incassoType
                        Case IncassoType.CORE
                            m_DDTIs_CORE_FNAL.Add(debitTransfer)
                        Case IncassoType.COR1
                            m_DDTIs_COR1_FNAL.Add(debitTransfer)
                        Case IncassoType.B2B
                            m_DDTIs_B2B_FNAL.Add(debitTransfer)
                    End Select
                Case pain_008_001_02.SequenceType1Code.RCUR
                    Select Case incassoType
                        Case IncassoType.CORE
                            m_DDTIs_CORE_RCUR.Add(debitTransfer)
                        Case IncassoType.COR1
                            m_DDTIs_COR1_RCUR.Add(debitTransfer)
                        Case IncassoType.B2B
                            m_DDTIs_B2B_RCUR.Add(debitTransfer)
                    End Select
            End Select
        End If

        ' Returns the ErrorMessage set by the builder; callers inspect ErrorCode to learn whether
        ' the transaction was queued.
        AddSinglePaymentTransaction = errorMsg
    End Function

    ''' <SUMMARY>
    ''' Vul de header voor het SEPA bestand.
    ''' <PARAM NAME="batchID">Groeps-ID voor de SEPA.</PARAM>
    ''' <PARAM NAME="initiatornaam">Naam van de initiërende partij.</PARAM>
    ''' <PARAM NAME="transacties">Lijst met betaalinformatie.</PARAM>
    ''' <PARAM NAME="errorMsg">Foutbericht, wordt standaard geleegd aan het begin van de functie en gevuld bij het tegenkomen van een error.</PARAM>
    ''' <RETURNS>De SEPA header.</RETURNS>
    ''' </SUMMARY>
    Private Shared Function FillGroupHeader(batchID As String, initiatornaam As String, transacties As List(Of pain_008_001_02.PaymentInstructionInformation4), ByRef errorMsg As ErrorMessage) As pain_008_001_02.GroupHeader39
        ' Totals the payment blocks of one file into the group header: NbOfTxs sums the blocks'
        ' transaction counts and CtrlSum their amounts. Example: blocks with NbOfTxs "3" and "2"
        ' and CtrlSum 10.50 and 4.25 give NbOfTxs "5" and CtrlSum 14.75.
        FillGroupHeader = New pain_008_001_02.GroupHeader39
        Dim ctrlSum = New Decimal
        Dim nbOfTxs = 0

        ' errorMsg is replaced with a new instance, so whatever the caller passed in is discarded.
        errorMsg = New ErrorMessage
        If transacties IsNot Nothing AndAlso transacties.Count > 0 Then
            For Each transactie In transacties
                Try
                    ' In VB a Nothing string equals "", so a block with no count, or with a count
                    ' of zero or less, is counted as one transaction. A non-numeric count makes
                    ' CInt throw, which the Catch turns into ErrorCode 3.
                    If transactie.NbOfTxs <> "" AndAlso CInt(transactie.NbOfTxs) > 0 Then
                        nbOfTxs = nbOfTxs + CInt(transactie.NbOfTxs)
                    Else
                        nbOfTxs = nbOfTxs + 1
                    End If

                    ' Adding a zero sum would change nothing, so this test only skips a no-op.
                    If transactie.CtrlSum <> 0 Then
                        ctrlSum = ctrlSum + transactie.CtrlSum
                    End If
                Catch ex As Exception
                    ' On the first failure the loop stops, and the header is still filled with the
                    ' totals gathered up to that point.
                    errorMsg.ErrorCode = 3
                    errorMsg.e = "Ongeldig bedrag in veld 'ActiveOrHistoricCurrencyAndAmount'."
                    Exit For
                End Try
            Next
        End If

        ' Message ID and initiator name pass through FixMaxLength with limits 35 and 70.
        FillGroupHeader.MsgId = FixMaxLength(batchID, 35)
        ' Creation time is the current time cut to the minute, e.g. 14:37:52 becomes 14:37:00; it
        ' is taken when the header is built, not from Uitvoerdatum.
        FillGroupHeader.CreDtTm = Now.Date.AddHours(Now.Hour).AddMinutes(Now.Minute)
        FillGroupHeader.NbOfTxs = CStr(nbOfTxs)
        ' Math.Round on a Decimal uses banker's rounding by default, so 0.125 becomes 0.12 and
        ' 0.135 becomes 0.14. CtrlSumSpecified must be True for XmlSerializer to write this
        ' optional value-type element.
        FillGroupHeader.CtrlSum = Math.Round(ctrlSum, 2)
        FillGroupHeader.CtrlSumSpecified = True
        FillGroupHeader.InitgPty = New pain_008_001_02.PartyIdentification32
        FillGroupHeader.InitgPty.Nm = FixMaxLength(initiatornaam, 70)
    End Function

    ''' <SUMMARY>
    ''' Vul de betaalinformatie voor het SEPA bestand.
    ''' <PARAM NAME="betalingsID">ID van de betaalinformatie.</PARAM>
    ''' <PARAM NAME="eigenNaam">Eigen naam van de incassant.</PARAM>
    ''' <PARAM NAME="debiteurTransacties">Transacties van de debiteuren.</PARAM>
    ''' <PARAM NAME="errorMsg">Foutbericht, wordt standaard geleegd aan het begin van de functie en gevuld bij het tegenkomen van een error.</PARAM>
    ''' <RETURNS>De betaalinformatie, of Nothing als er geen transacties zijn of er een fout is.</RETURNS>
    ''' </SUMMARY>
    Private Shared Function FillPaymentInformation(betalingsID As String,
                                                   eigenNaam As String,
                                                   eigenIBAN As String,
                                                   eigenBIC As String,
                                                   eigenCID As String,
                                                   debiteurTransacties As List(Of pain_008_001_02.DirectDebitTransactionInformation9),
                                                   incassoHerhalingsType As pain_008_001_02.SequenceType1Code,
                                                   incassotype As IncassoType,
                                                   incassoDatum As Date,
                                                   ByRef errorMsg As ErrorMessage) As pain_008_001_02.PaymentInstructionInformation4
        ' Checks run in a fixed order: creditor IBAN (ErrorCode 2), then CID (ErrorCode 4), then a
        ' non-empty transaction list. An empty or Nothing list returns Nothing with no error,
        ' which callers read as nothing to collect.
        FillPaymentInformation = Nothing
        Dim ctrlSum = New Decimal

        ' errorMsg is replaced here, which is why callers check it right after each call.
        errorMsg = New ErrorMessage
        ' IBANCheck and CIDCheck receive upper-cased, space-free values and must both return True
        ' for a block to be built.
        If IBANCheck(eigenIBAN.ToUpper.Replace(" ", "")) Then
            If CIDCheck(eigenCID.ToUpper.Replace(" ", "")) Then
                If debiteurTransacties IsNot Nothing AndAlso debiteurTransacties.Count > 0 Then
                    FillPaymentInformation = New pain_008_001_02.PaymentInstructionInformation4
                    ' The payment ID passes through FixMaxLength with limit 35.
                    FillPaymentInformation.PmtInfId = FixMaxLength(betalingsID, 35)
                    FillPaymentInformation.PmtMtd = pain_008_001_02.PaymentMethod2Code.DD
                    ' Requested collection date, cut to the minute again; for a value that was
                    ' already cut this changes nothing.
                    FillPaymentInformation.ReqdColltnDt = incassoDatum.Date.AddHours(incassoDatum.Hour).AddMinutes(incassoDatum.Minute)
                    ' BtchBookg and BtchBookgSpecified are set together; without the Specified
                    ' flag XmlSerializer leaves the optional element out.
                    FillPaymentInformation.BtchBookg = True
                    FillPaymentInformation.BtchBookgSpecified = True

                    ' Transaction count as text, e.g. three queued debits give "3";
                    ' FillGroupHeader later adds these counts up.
                    FillPaymentInformation.NbOfTxs = CStr(debiteurTransacties.Count)
                    For Each debiteurTransactie In debiteurTransacties
                        Try
                            ' Amounts were rounded to two decimals when each transaction was
                            ' built, so the sum needs no rounding: 12.50 plus 7.25 gives 19.75. A
                            ' transaction without InstdAmt throws here, sets ErrorCode 3 and stops
                            ' the sum, but the block is still completed and returned.
                            ctrlSum = ctrlSum + debiteurTransactie.InstdAmt.Value
                        Catch ex As Exception
                            errorMsg.ErrorCode = 3
                            errorMsg.e = "Ongeldig bedrag in veld 'ActiveOrHistoricCurrencyAndAmount'."
                            Exit For
                        End Try
                    Next
                    FillPaymentInformation.CtrlSum = ctrlSum
                    FillPaymentInformation.CtrlSumSpecified = True

                    FillPaymentInformation.PmtTpInf = New pain_008_001_02.PaymentTypeInformation20
                    ' The service-level code is always "SEPA".
                    FillPaymentInformation.PmtTpInf.SvcLvl = New pain_008_001_02.ServiceLevel8Choice With {
                        .ItemElementName = pain_008_001_02.ItemChoiceType4.Cd,
                        .Item = "SEPA"
                    }
                    ' The local-instrument code mirrors incassotype, with anything other than COR1
                    ' or B2B written as "CORE"; SplitPaymentType filters on these exact strings.
                    Select Case incassotype
                        Case IncassoType.COR1
                            FillPaymentInformation.PmtTpInf.LclInstrm = New pain_008_001_02.LocalInstrument2Choice With {
                                .ItemElementName = pain_008_001_02.ItemChoiceType5.Cd,
                                .Item = "COR1"
                            }
                        Case IncassoType.B2B
                            FillPaymentInformation.PmtTpInf.LclInstrm = New pain_008_001_02.LocalInstrument2Choice With {
                                .ItemElementName = pain_008_001_02.ItemChoiceType5.Cd,
                                .Item = "B2B"
                            }
                        Case Else
                            FillPaymentInformation.PmtTpInf.LclInstrm = New pain_008_001_02.LocalInstrument2Choice With {
                                .ItemElementName = pain_008_001_02.ItemChoiceType5.Cd,
                                .Item = "CORE"
                            }
                    End Select

                    ' Sequence type; SeqTpSpecified must be True for XmlSerializer to write it.
                    FillPaymentInformation.PmtTpInf.SeqTp = incassoHerhalingsType
                    FillPaymentInformation.PmtTpInf.SeqTpSpecified = True

                    ' Creditor name, passed through FixMaxLength with limit 70.
                    FillPaymentInformation.Cdtr = New pain_008_001_02.PartyIdentification32
                    FillPaymentInformation.Cdtr.Nm = FixMaxLength(eigenNaam, 70)

                    FillPaymentInformation.CdtrAcct = New pain_008_001_02.CashAccount16
                    FillPaymentInformation.CdtrAcct.Id = New pain_008_001_02.AccountIdentification4Choice
                    FillPaymentInformation.CdtrAcct.Id.Item = eigenIBAN.ToUpper.Replace(" ", "")

                    FillPaymentInformation.CdtrAgt = New pain_008_001_02.BranchAndFinancialInstitutionIdentification4
                    FillPaymentInformation.CdtrAgt.FinInstnId = New pain_008_001_02.FinancialInstitutionIdentification7
                    FillPaymentInformation.CdtrAgt.FinInstnId.BIC = eigenBIC.ToUpper.Replace(" ", "")

                    ' The creditor scheme identification repeats the creditor name and carries the
                    ' CID as a single Othr entry whose proprietary scheme name is "SEPA".
                    FillPaymentInformation.CdtrSchmeId = New pain_008_001_02.PartyIdentification32
                    FillPaymentInformation.CdtrSchmeId.Nm = FixMaxLength(eigenNaam, 70)

                    Dim secondRecord As List(Of pain_008_001_02.GenericPersonIdentification1) = New List(Of pain_008_001_02.GenericPersonIdentification1)
                    secondRecord.Add(New pain_008_001_02.GenericPersonIdentification1() With {
                        .Id = eigenCID,
                        .SchmeNm = New pain_008_001_02.PersonIdentificationSchemeName1Choice() With {
                            .ItemElementName = pain_008_001_02.ItemChoiceType1.Prtry,
                            .Item = "SEPA"
                        }
                    })
                    FillPaymentInformation.CdtrSchmeId.Id = New pain_008_001_02.Party6Choice() With {
                        .Item = New pain_008_001_02.PersonIdentification5() With {
                            .Othr = secondRecord.ToArray()
                        }
                    }

                    ' ToArray copies the list into a new array, so transactions added to the list
                    ' after this call do not appear in the block; the transaction objects
                    ' themselves are shared with the list.
                    FillPaymentInformation.DrctDbtTxInf = debiteurTransacties.ToArray()
                End If
            Else
                ' CID failure: no block is built and Nothing is returned.
                errorMsg.ErrorCode = 4
                errorMsg.e = "Ongeldig CID (Creditor Identification) nummer." & vbCrLf & "Dit nummer krijgt u van uw bank als toestemming tot incasseren heeft."
            End If
        Else
            ' The creditor IBAN is checked before the CID, so when both are invalid only ErrorCode
            ' 2 is reported.
            errorMsg.ErrorCode = 2
            errorMsg.e = "Ongeldig IBAN rekeningnummer."
        End If
    End Function

    ''' <SUMMARY>
    ''' Zet de transactie informatie in XML formaat voor plaatsing in de SEPA.
    ''' <PARAM NAME="transactieID">Unieke administratieve transactie-ID.</PARAM>
    ''' <PARAM NAME="debiteurNaam">Naam van de debiteur.</PARAM>
    ''' <PARAM NAME="debiteurMandaatNr">Unieke nummer van het debiteurmandaat.</PARAM>
    ''' <PARAM NAME="debiteurMandaatDatum">Datum ondertekening debiteurmandaat.</PARAM>
    ''' <PARAM NAME="bedrag">Het te betalen bedrag.</PARAM>
    ''' <PARAM NAME="debiteurIBAN">IBAN rekeningnummer van de debiteur.</PARAM>
    ''' <PARAM NAME="debiteurBIC">BIC relatie bankcode van de debiteur.</PARAM>
    ''' <PARAM NAME="omschrijving">Betalingsverplichting waar de debiteur de betaling voor moet doen.</PARAM>
    ''' <PARAM NAME="errorMsg">Foutbericht, wordt standaard geleegd aan het begin van de functie en gevuld bij het tegenkomen van een error.</PARAM>
    ''' <RETURNS>Transactie-XML voor opname in SEPA-betaalbestand.</RETURNS>
    ''' </SUMMARY>
    Private Shared Function FillDebitTransferTransactionInformation(transactieID As String,
                                                                    debiteurnaam As String,
                                                                    debiteurMandaatNr As String,
                                                                    debiteurMandaatDatum As Date,
                                                                    bedrag As Decimal,
                                                                    debiteurIBAN As String,
                                                                    debiteurBIC As String,
                                                                    omschrijving As String,
                                                                    ByRef errorMsg As ErrorMessage) As pain_008_001_02.DirectDebitTransactionInformation9
        ' Builds one debit transaction. Checks run amount first, then debtor IBAN, then BIC
        ' presence; on an amount or IBAN failure the result is Nothing.
        FillDebitTransferTransactionInformation = Nothing
        errorMsg = New ErrorMessage

        ' Inclusive range: 0.01 and 999999999.99 pass, while 0.005 or 1000000000.00 fail with
        ' ErrorCode 1 and skip the IBAN and BIC checks.
        If bedrag >= 0.01 AndAlso bedrag <= 999999999.99 Then
            ' The IBAN is checked in normalized form, so "nl12 abcd 0123" and "NL12ABCD0123" reach
            ' IBANCheck as the same string.
            If IBANCheck(debiteurIBAN.ToUpper.Replace(" ", "")) Then
                FillDebitTransferTransactionInformation = New pain_008_001_02.DirectDebitTransactionInformation9
                FillDebitTransferTransactionInformation.PmtId = New pain_008_001_02.PaymentIdentification1
                ' The end-to-end ID passes through FixMaxLength with limit 35.
                FillDebitTransferTransactionInformation.PmtId.EndToEndId = FixMaxLength(transactieID, 35)

                ' Amount is rounded to two decimals with banker's rounding, e.g. 10.005 becomes
                ' 10.00 and 10.015 becomes 10.02; the currency is always EUR.
                FillDebitTransferTransactionInformation.InstdAmt = New pain_008_001_02.ActiveOrHistoricCurrencyAndAmount With {
                    .Ccy = "EUR",
                    .Value = Math.Round(bedrag, 2)
                }
                ' Charge bearer SLEV, marked as specified so the serializer writes it.
                FillDebitTransferTransactionInformation.ChrgBr = pain_008_001_02.ChargeBearerType1Code.SLEV
                FillDebitTransferTransactionInformation.ChrgBrSpecified = True

                FillDebitTransferTransactionInformation.DrctDbtTx = New pain_008_001_02.DirectDebitTransaction6
                FillDebitTransferTransactionInformation.DrctDbtTx.MndtRltdInf = New pain_008_001_02.MandateRelatedInformation6
                FillDebitTransferTransactionInformation.DrctDbtTx.MndtRltdInf.MndtId = FixMaxLength(debiteurMandaatNr, 35)
                ' Mandate signature date, cut to the minute and flagged as specified for
                ' XmlSerializer.
                FillDebitTransferTransactionInformation.DrctDbtTx.MndtRltdInf.DtOfSgntr = debiteurMandaatDatum.Date.AddHours(debiteurMandaatDatum.Hour).AddMinutes(debiteurMandaatDatum.Minute)
                FillDebitTransferTransactionInformation.DrctDbtTx.MndtRltdInf.DtOfSgntrSpecified = True

                FillDebitTransferTransactionInformation.DbtrAgt = New pain_008_001_02.BranchAndFinancialInstitutionIdentification4
                ' Debtor BIC, upper-cased with spaces removed; a blank BIC is rejected only after
                ' the transaction is built.
                FillDebitTransferTransactionInformation.DbtrAgt.FinInstnId = New pain_008_001_02.FinancialInstitutionIdentification7 With {
                    .BIC = debiteurBIC.ToUpper.Replace(" ", "")
                }

                FillDebitTransferTransactionInformation.Dbtr = New pain_008_001_02.PartyIdentification32 With {
                    .Nm = FixMaxLength(debiteurnaam, 70)
                }

                FillDebitTransferTransactionInformation.DbtrAcct = New pain_008_001_02.CashAccount16
                FillDebitTransferTransactionInformation.DbtrAcct.Id = New pain_008_001_02.AccountIdentification4Choice With {
                    .Item = debiteurIBAN.ToUpper.Replace(" ", "")
                }

                ' Remittance text passes through FixMaxLength with limit 140 and is then split on
                ' carriage returns into several unstructured lines, e.g. "a" & vbCrLf & "b" gives
                ' "a" and a second line that starts with the line feed before "b".
                FillDebitTransferTransactionInformation.RmtInf = New pain_008_001_02.RemittanceInformation5 With {
                    .Ustrd = FixMaxLength(omschrijving, 140).Split(vbCr)
                }
            Else
                ' Invalid debtor IBAN: no transaction is built and Nothing is returned.
                errorMsg.ErrorCode = 2
                errorMsg.e = "Ongeldig IBAN rekeningnummer."
            End If

            ' This runs even after an IBAN failure, so a blank BIC replaces ErrorCode 2 with 3.
            ' With a valid IBAN the transaction is already built, yet ErrorCode 3 makes
            ' AddSinglePaymentTransaction drop it.
            If String.IsNullOrWhiteSpace(debiteurBIC) Then
                errorMsg.ErrorCode = 3
                errorMsg.e = "Geen BIC ingevuld."
            End If
        Else
            errorMsg.ErrorCode = 1
            errorMsg.e = "Ongeldig bedrag." & vbCrLf & "Het bedrag moet groter of gelijk zijn aan 0.01 en kleiner of gelijk zijn aan 999999999.99."
        End If
    End Function
End Class
