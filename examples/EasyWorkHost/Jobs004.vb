' Jobs of part 004 PrineviaEasyWorkVB6: its COM classes are made with CreateObject and called late-bound, as the VB6 program does.
Imports System.IO

Partial Public Class HostJobs

    ''' <summary>J004-1 [file]: a two-page document drawn through the VB6 Printer calls (twips), saved by Vb6EndDoc.</summary>
    Public Shared Sub J004_1(args As String())
        Dim prn = CreateObject("Prinevia.EasyWork.VB6.EasyVb6PdfPrinter")
        prn.Vb6DocumentName = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J004-1.pdf"))
        prn.Vb6ScaleMode = 1
        prn.Vb6FontName = "Arial" : prn.Vb6FontSize = 16 : prn.Vb6FontBold = True
        prn.Vb6CurrentX = 1134 : prn.Vb6CurrentY = 1134
        prn.Vb6Print("Factuur 2024-0815")
        prn.Vb6FontSize = 10 : prn.Vb6FontBold = False
        Dim y As Single = prn.Vb6CurrentY + 200
        For Each line In {("Grote beurt", "189,00"), ("Remblokken voor", "64,50"), ("APK-keuring", "35,00")}
            prn.Vb6CurrentX = 1134 : prn.Vb6CurrentY = y
            prn.Vb6Print(line.Item1)
            prn.Vb6CurrentX = 9000 - prn.Vb6TextWidth(line.Item2) : prn.Vb6CurrentY = y
            prn.Vb6Print(line.Item2)
            y += prn.Vb6TextHeight("X") + 60
        Next
        prn.Vb6Line(1134, y, 9000, y, 0, False, False)
        prn.Vb6Line(1134, y + 200, 4000, y + 1200, 0, True, False)
        prn.Vb6PaintPicture(Picture(), 5000, y + 200, 2400, 1800)
        prn.Vb6NewPage()
        prn.Vb6CurrentX = 1134 : prn.Vb6CurrentY = 1134
        prn.Vb6Print("Pagina " & prn.Vb6Page & ": algemene voorwaarden")
        Console.WriteLine("page {0}, {1} x {2} twips; Vb6EndDoc -> {3}: {4} ({5} bytes)", prn.Vb6Page, prn.Vb6PageWidth, prn.Vb6PageHeight,
                          prn.Vb6EndDoc(), prn.Vb6DocumentName, New FileInfo(prn.Vb6DocumentName).Length)
    End Sub

    ''' <summary>J004-2 [IBAN...]: IBANCheck, BICFromIBAN and OldNumberFromIBAN per IBAN.</summary>
    Public Shared Sub J004_2(args As String())
        Dim iban = CreateObject("Prinevia.EasyWork.VB6.IBAN")
        For Each nr In If(args.Length > 0, args, {"NL91ABNA0417164300", "NL91ABNA0417164301"})
            Console.WriteLine("{0}: IBANCheck={1} BIC={2} OldNumber={3}", nr, iban.IBANCheck(nr), iban.BICFromIBAN(nr), iban.OldNumberFromIBAN(nr))
        Next
    End Sub

    ''' <summary>J004-3 [file]: a SEPA credit-transfer batch of two payments (one with the BIC left to be derived), exported to a file.</summary>
    Public Shared Sub J004_3(args As String())
        Dim file = Arg(args, 0, Path.Combine(Path.GetTempPath(), "J004-3-betaling.xml"))
        Dim sepa = CreateObject("Prinevia.EasyWork.VB6.SEPA_Betaling")
        Console.WriteLine("CreateBatch: {0}", sepa.CreateBatch("BET2024", New Date(2024, 6, 3), "Garage De Test", "NL91ABNA0417164300"))
        Console.WriteLine("AddBetaling 1: {0}", sepa.AddBetaling("B2001", "Onderdelen BV", "NL20INGB0001234567", "INGBNL2A", "Inkoop 2001", 310.0))
        Console.WriteLine("AddBetaling 2 (no BIC): {0}", sepa.AddBetaling("B2002", "Banden Centrum", "NL44RABO0123456789", "", "Inkoop 2002", 89.95))
        Console.WriteLine("AddBetaling 3 (amount 0): {0}", sepa.AddBetaling("B2003", "Fout", "NL44RABO0123456789", "", "Nul", 0.0))
        Console.WriteLine("ExportBestand: {0} -> {1}", sepa.ExportBestand(file), file)
        Console.WriteLine(IO.File.ReadAllText(file))
    End Sub

    ''' <summary>J004-4 [plate] [car]: the GHS catalogue dialog from VB6 (the user fills the cart and presses F12), then the cart read line by line.</summary>
    Public Shared Sub J004_4(args As String())
        Dim ghs = GhsSettings()
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6")
        Dim ok As Boolean
        Using CatalogueUser003(Arg(args, 1, "2.0 TDI"), Keys.F12)
            ok = lio.ShowDialog(ghs.ApiUrl, ghs.ApiKey, ghs.Username, ghs.Password, Arg(args, 0, "1-ABC-23"))
        End Using
        Console.WriteLine("ShowDialog -> {0}; GetCartItemsCount -> {1}", ok, lio.GetCartItemsCount())
        Dim artikelnr = "", groep = "", intern = "", omschrijving = "", netto = 0.0, bruto = 0.0, aantal = 0.0
        Dim i = 0
        While lio.GetArtikel(i, artikelnr, groep, intern, omschrijving, netto, bruto, aantal)
            Console.WriteLine("  {0}: [{1}] {2} - {3} x{4}: netto {5:0.00} bruto {6:0.00}", i, intern, artikelnr, omschrijving, aantal, netto, bruto)
            i += 1
        End While
    End Sub

    ''' <summary>J004-5 [row] [password]: two articles ordered from VB6, the second without internal number (choice list: the user picks row [row]); prints the order number (-1 on failure).</summary>
    Public Shared Sub J004_5(args As String())
        Dim ghs = GhsSettings()
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6")
        lio.BestellijstSetup(ghs.ApiUrl, ghs.ApiKey, ghs.Username, Arg(args, 1, ghs.Password))
        Using New ScreenUser(Answer003(CInt(Arg(args, 0, "1"))), Answer003(CInt(Arg(args, 0, "1"))))
            For Each a In {("W 712/95", "P1003", 2.0), ("0 986 479 098", "", 1.0)}
                Dim artikelnr = a.Item1, groep = "ONDERDELEN", id = a.Item1, intern = a.Item2, omschrijving = "werkorder 815", netto = 0.0, bruto = 0.0, aantal = a.Item3
                lio.BestellijstAdd(artikelnr, groep, id, intern, omschrijving, netto, bruto, aantal)
                Console.WriteLine("BestellijstAdd {0} [{1}] x{2}", artikelnr, intern, aantal)
            Next
            Console.WriteLine("BestellijstBestellen -> {0}", lio.BestellijstBestellen("WO-2024-0815", "spoed", 1, Date.Today.AddDays(1).ToString("ddMMyyyy"), True))
        End Using
    End Sub

    ''' <summary>J004-6 [version...]: the update check from VB6 through the InteropForms proxy, per current version (default 5130, older than the page's, and 5140, equal); the user closes the dialog with F4.</summary>
    Public Shared Sub J004_6(args As String())
        For Each v In If(args.Length > 0, args, {"5130", "5140"})
            Dim check = CreateObject("Prinevia.EasyWork.VB6.Interop.frmCheckUpdate")
            Using New ScreenUser(Sub(f) ScreenUser.Key(f, Keys.F4))
                Console.WriteLine("CheckVersion({0}) -> {1}", v, check.CheckVersion(CInt(v)))
            End Using
        Next
    End Sub

End Class
