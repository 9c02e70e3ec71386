' Tests of part 025 PrineviaEasySEPA.
Imports Prinevia.EasySEPA
Imports Prinevia.EasySEPA.pain_008_001_02
Imports Xunit

''' <summary>
''' Each test builds a collection (Incasso) or payment (Betaling) batch, reads back the XML that
''' CreateBatch returns and checks single elements by their namespace-qualified names, and each add
''' and CreateBatch call is judged by its ErrorCode.
''' </summary>
Public Class P025_EasySEPA

    Private Const CID As String = "NL69ZZZ123456780000"

    ''' <summary>
    ''' Parses the whole XML and returns every matching element in document order; a wrong namespace
    ''' gives an empty list, so a later (0) index throws instead of comparing.
    ''' </summary>
    Private Shared Function Elements(xml As String, ns As String, name As String) As List(Of XElement)
        Return XDocument.Parse(xml).Descendants(XName.Get(name, ns)).ToList()
    End Function

    <Fact>
    Public Sub J025_1_IbanCidBicAndOldNumber()
        ' The test expects spaces and lower case to be accepted, while the same IBAN with its last
        ' digit changed is refused.
        Assert.True(Globals.IBANCheck("NL91 abna 0417 1643 00"))
        Assert.False(Globals.IBANCheck("NL91ABNA0417164301"))
        Assert.Equal("ABNANL2A", Globals.BICFromIBAN("NL91ABNA0417164300"))
        ' An unknown bank code gives an empty string, not an error.
        Assert.Equal("", Globals.BICFromIBAN("NL91XXXX0417164300"))
        ' For a valid IBAN the leading zero of the account part is dropped: "0417164300" becomes
        ' "417164300"; an invalid IBAN gives "".
        Assert.Equal("417164300", Globals.OldNumberFromIBAN("NL91ABNA0417164300"))
        Assert.Equal("", Globals.OldNumberFromIBAN("NL91ABNA0417164301"))
        Assert.True(Globals.CIDCheck(CID))
        Assert.False(Globals.CIDCheck("NL68ZZZ123456780000"))
    End Sub

    <Fact>
    Public Sub J025_2_DirectDebitBatchOfTwo()
        Dim inc As New Incasso("INC1", New Date(2024, 6, 3), "Garage", "NL91ABNA0417164300", "ABNANL2A", CID)
        Assert.Equal(0, inc.AddSinglePaymentTransaction("F1", "Jansen", "NL20INGB0001234567", "INGBNL2A", "Factuur 1", 125.5D, SequenceType1Code.RCUR, Incasso.IncassoType.CORE, "M1", New Date(2023, 1, 15)).ErrorCode)
        Assert.Equal(0, inc.AddSinglePaymentTransaction("F2", "De Vries", "NL44RABO0123456789", "RABONL2U", "Factuur 2", 74.25D, SequenceType1Code.RCUR, Incasso.IncassoType.CORE, "M2", New Date(2023, 2, 1)).ErrorCode)
        Dim err As New ErrorMessage
        Dim xml = inc.CreateBatch(err, Incasso.IncassoType.CORE, SequenceType1Code.RCUR)
        Const ns = "urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"
        Assert.Equal(0, err.ErrorCode)
        Assert.StartsWith("<?xml version=""1.0"" encoding=""utf-8""?>", xml)
        Assert.Equal({"Jansen", "De Vries"}, Elements(xml, ns, "Dbtr").Select(Function(d) d.Value))
        ' CtrlSum occurs twice and both hold the total 125.50 + 74.25 = 199.75.
        Assert.Equal({"199.75", "199.75"}, Elements(xml, ns, "CtrlSum").Select(Function(d) d.Value))
        Assert.Equal("CORE", Elements(xml, ns, "LclInstrm")(0).Value)
        Assert.Equal("RCUR", Elements(xml, ns, "SeqTp")(0).Value)
        Assert.Equal("2024-06-03", Elements(xml, ns, "ReqdColltnDt")(0).Value)
        ' XElement.Value joins all descendant text, so the expected value is the creditor ID
        ' followed by the "SEPA" text of a child element.
        Assert.Equal(CID & "SEPA", Elements(xml, ns, "PrvtId")(0).Value)
        Assert.Equal("NL20INGB0001234567", Elements(xml, ns, "DbtrAcct")(0).Value)
        Assert.Equal("2023-01-15", Elements(xml, ns, "DtOfSgntr")(0).Value)
    End Sub

    <Fact>
    Public Sub CreateBatch_OfAScheme_HoldsEachSequenceTypeOfIt()
        Dim inc As New Incasso("INC1", New Date(2024, 6, 3), "Garage", "NL91ABNA0417164300", "ABNANL2A", CID)
        inc.AddSinglePaymentTransaction("F1", "Jansen", "NL20INGB0001234567", "INGBNL2A", "Factuur 1", 10D, SequenceType1Code.FRST, Incasso.IncassoType.CORE, "M1", Now)
        inc.AddSinglePaymentTransaction("F2", "De Vries", "NL44RABO0123456789", "RABONL2U", "Factuur 2", 20D, SequenceType1Code.RCUR, Incasso.IncassoType.CORE, "M2", Now)
        inc.AddSinglePaymentTransaction("F3", "Bakker", "NL44RABO0123456789", "RABONL2U", "Factuur 3", 30D, SequenceType1Code.RCUR, Incasso.IncassoType.B2B, "M3", Now)
        Dim err As New ErrorMessage
        ' Without a sequence type, one block is made for each sequence type of the CORE scheme,
        ' FRST before RCUR, and the B2B transaction F3 is left out.
        Dim xml = inc.CreateBatch(err, Incasso.IncassoType.CORE)
        Const ns = "urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"
        Assert.Equal(0, err.ErrorCode)
        Assert.Equal({"FRST", "RCUR"}, Elements(xml, ns, "SeqTp").Select(Function(s) s.Value))
        Assert.Equal({"Jansen", "De Vries"}, Elements(xml, ns, "Dbtr").Select(Function(d) d.Value))
    End Sub

    <Fact>
    Public Sub J025_3_CreditTransferBatchOfTwo()
        Dim bet As New Betaling("BET1", New Date(2024, 6, 3), "Garage", "nl91 abna 0417 1643 00", "ABNANL2A")
        Assert.Equal(0, bet.AddSinglePaymentTransaction("B1", "Onderdelen BV", "NL20INGB0001234567", "INGBNL2A", "Inkoop 1", 310D).ErrorCode)
        Assert.Equal(0, bet.AddSinglePaymentTransaction("B2", "Banden", "NL44RABO0123456789", "RABONL2U", "Inkoop 2", 89.955D).ErrorCode)
        Dim err As New ErrorMessage
        Dim xml = bet.CreateBatch(err)
        Const ns = "urn:iso:std:iso:20022:tech:xsd:pain.001.001.03"
        Assert.Equal(0, err.ErrorCode)
        ' 310 is written without decimals, and 89.955 is rounded to 89.96, so the total is 310 +
        ' 89.96 = 399.96.
        Assert.Equal({"310", "89.96"}, Elements(xml, ns, "InstdAmt").Select(Function(a) a.Value))
        Assert.Equal({"399.96", "399.96"}, Elements(xml, ns, "CtrlSum").Select(Function(c) c.Value))
        Assert.Equal({"B1", "B2"}, Elements(xml, ns, "EndToEndId").Select(Function(e) e.Value))
        Assert.Equal("NL91ABNA0417164300", Elements(xml, ns, "DbtrAcct")(0).Value)
        Assert.Equal("2024-06-03", Elements(xml, ns, "ReqdExctnDt")(0).Value)
    End Sub

    <Fact>
    Public Sub AddSinglePaymentTransaction_ErrorCodes()
        Dim inc As New Incasso("INC1", Now, "Garage", "NL91ABNA0417164300", "ABNANL2A", CID)
        ' Every argument except IBAN, BIC and amount is fixed, so both classes can be given the
        ' same three bad inputs.
        Dim add = Function(iban As String, bic As String, bedrag As Decimal) inc.AddSinglePaymentTransaction("F", "N", iban, bic, "O", bedrag, SequenceType1Code.OOFF, Incasso.IncassoType.CORE, "M", Now).ErrorCode
        Dim bet As New Betaling("BET1", Now, "Garage", "NL91ABNA0417164300", "ABNANL2A")
        Dim pay = Function(iban As String, bic As String, bedrag As Decimal) bet.AddSinglePaymentTransaction("B", "N", iban, bic, "O", bedrag).ErrorCode
        For Each f In {add, pay}
            ' Codes shared by both classes: 1 for an amount below one cent, 2 for an IBAN with a
            ' wrong check, 3 for a blank BIC.
            Assert.Equal(1, f("NL20INGB0001234567", "INGBNL2A", 0.004D))
            Assert.Equal(2, f("NL20INGB0001234568", "INGBNL2A", 1D))
            Assert.Equal(3, f("NL20INGB0001234567", " ", 1D))
        Next
    End Sub

    <Fact>
    Public Sub CreateBatch_BadOwnAccountOrNothingToSend()
        Dim err As New ErrorMessage
        ' This creditor ID fails CIDCheck, so CreateBatch refuses the batch with code 4.
        Dim inc As New Incasso("INC1", Now, "Garage", "NL91ABNA0417164300", "ABNANL2A", "NL68ZZZ123456780000")
        inc.AddSinglePaymentTransaction("F", "N", "NL20INGB0001234567", "INGBNL2A", "O", 1D, SequenceType1Code.FRST, Incasso.IncassoType.B2B, "M", Now)
        Assert.Equal("", inc.CreateBatch(err, Incasso.IncassoType.B2B, SequenceType1Code.FRST))
        Assert.Equal(4, err.ErrorCode)
        Dim bet As New Betaling("BET1", Now, "Garage", "NL91ABNA0417164301", "ABNANL2A")
        bet.AddSinglePaymentTransaction("B", "N", "NL20INGB0001234567", "INGBNL2A", "O", 1D)
        ' The same ErrorMessage is reused, and each CreateBatch sets ErrorCode again: 2 for a bad
        ' own IBAN, then 0 for a batch with no transactions, which still gives an empty string.
        Assert.Equal("", bet.CreateBatch(err))
        Assert.Equal(2, err.ErrorCode)
        Assert.Equal("", New Betaling("BET2", Now, "Garage", "NL91ABNA0417164300", "ABNANL2A").CreateBatch(err))
        Assert.Equal(0, err.ErrorCode)
    End Sub

End Class
