' Jobs of part 025 PrineviaEasySEPA (caller: 004's IBAN and SEPA_Betaling, and the outside host for Incasso).
Imports System.IO
Imports Prinevia.EasySEPA

Partial Public Class HostJobs

    ''' <summary>J025-1 [IBAN...]: IBAN check, BIC and old number per IBAN; creditor-ID check.</summary>
    Public Shared Sub J025_1(args As String())
        ' With no arguments, two IBANs are checked that differ only in their last digit, so the
        ' output compares the check on a near-identical pair. Any arguments given replace both.
        Dim ibans = If(args.Length > 0, args, {"NL91ABNA0417164300", "NL91ABNA0417164301"})
        For Each iban In ibans
            ' The three library calls are independent, so the BIC and the old number are printed
            ' even for an IBAN that IBANCheck rejects. This shows what those calls return for a
            ' failing IBAN.
            Console.WriteLine("{0}: IBANCheck={1} BIC={2} OldNumber={3}", iban, Globals.IBANCheck(iban), Globals.BICFromIBAN(iban), Globals.OldNumberFromIBAN(iban))
        Next
        ' These two creditor IDs differ only in their check digits, which gives CIDCheck a pair to
        ' compare.
        For Each cid In {"NL69ZZZ123456780000", "NL68ZZZ123456780000"}
            Console.WriteLine("{0}: CIDCheck={1}", cid, Globals.CIDCheck(cid))
        Next
    End Sub

    ''' <summary>J025-2 [file]: a direct-debit batch (pain.008) of two transactions, written to a file and read back.</summary>
    Public Shared Sub J025_2(args As String())
        ' Without an argument, the batch file goes to a fixed name in the temp folder, and each
        ' run overwrites it.
        Dim xmlFile = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J025-2-incasso.xml"))
        Dim inc As New Incasso("INC2024", New Date(2024, 6, 3), "Garage De Test", "NL91ABNA0417164300", "ABNANL2A", "NL69ZZZ123456780000")
        ' The same sequence type, together with the type CORE, is passed to every
        ' AddSinglePaymentTransaction and again to CreateBatch.
        Dim rcur = pain_008_001_02.SequenceType1Code.RCUR
        Console.WriteLine("add 1: error {0}", inc.AddSinglePaymentTransaction("F1001", "J. Jansen", "NL20INGB0001234567", "INGBNL2A", "Factuur 1001", 125.5D, rcur, Incasso.IncassoType.CORE, "M-001", New Date(2023, 1, 15)).ErrorCode)
        Console.WriteLine("add 2: error {0}", inc.AddSinglePaymentTransaction("F1002", "P. de Vries", "NL44RABO0123456789", "RABONL2U", "Factuur 1002", 74.25D, rcur, Incasso.IncassoType.CORE, "M-002", New Date(2023, 2, 1)).ErrorCode)
        ' This line reuses the second IBAN of J025_1's pair. The error is returned in the result
        ' object, with a code and a text, and no exception is raised.
        Dim bad = inc.AddSinglePaymentTransaction("F1003", "Fout", "NL91ABNA0417164301", "ABNANL2A", "Factuur 1003", 10D, rcur, Incasso.IncassoType.CORE, "M-003", Now)
        Console.WriteLine("add 3 (bad IBAN): error {0} {1}", bad.ErrorCode, bad.e)
        Dim err As New ErrorMessage
        ' CreateBatch reports problems through err, so the file is written whatever err ends up
        ' holding. The printout then shows exactly what was produced.
        File.WriteAllText(xmlFile, inc.CreateBatch(err, Incasso.IncassoType.CORE, rcur))
        Console.WriteLine("CreateBatch: error {0}; written to {1}", err.ErrorCode, xmlFile)
        Console.WriteLine(File.ReadAllText(xmlFile))
    End Sub

    ''' <summary>J025-3 [file]: a credit-transfer batch (pain.001) of two payments, written to a file and read back.</summary>
    Public Shared Sub J025_3(args As String())
        Dim xmlFile = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J025-3-betaling.xml"))
        ' The debtor BIC is derived from the account IBAN by the library instead of being typed as
        ' a literal.
        Dim bet As New Betaling("BET2024", New Date(2024, 6, 3), "Garage De Test", "NL91ABNA0417164300", Globals.BICFromIBAN("NL91ABNA0417164300"))
        Console.WriteLine("add 1: error {0}", bet.AddSinglePaymentTransaction("B2001", "Onderdelen BV", "NL20INGB0001234567", "INGBNL2A", "Inkoop 2001", 310.0D).ErrorCode)
        Console.WriteLine("add 2: error {0}", bet.AddSinglePaymentTransaction("B2002", "Banden Centrum", "NL44RABO0123456789", "RABONL2U", "Inkoop 2002", 89.95D).ErrorCode)
        Dim bad = bet.AddSinglePaymentTransaction("B2003", "Fout", "NL44RABO0123456789", "RABONL2U", "Nul", 0D)
        ' Only the first line of the error text is printed, cut at the first carriage return.
        Console.WriteLine("add 3 (amount 0): error {0} {1}", bad.ErrorCode, bad.e.Split(ChrW(13))(0))
        Dim err As New ErrorMessage
        File.WriteAllText(xmlFile, bet.CreateBatch(err))
        Console.WriteLine("CreateBatch: error {0}; written to {1}", err.ErrorCode, xmlFile)
        Console.WriteLine(File.ReadAllText(xmlFile))
    End Sub

End Class
