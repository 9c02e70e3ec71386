' Tests of part 004 PrineviaEasyWorkVB6: its COM classes made with CreateObject and called late-bound, as VB6 does (GHS and version page on stubs/Services).
Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class P004_EasyWorkVB6
    Implements IClassFixture(Of ServicesFixture)

    ''' <summary>
    ''' Base URL of the services fixture; the version-page test builds its URL from it.
    ''' </summary>
    Private ReadOnly m_services As String
    ''' <summary>
    ''' GHS API root, which is the services URL plus "/ghs/api". Every ShowDialog and
    ''' BestellijstSetup call receives it.
    ''' </summary>
    Private ReadOnly m_ghs As String

    Public Sub New(services As ServicesFixture)
        m_services = services.Url
        m_ghs = services.Url & "/ghs/api"
        ' The variable is set for the whole process, so it stays set for every later test that
        ' runs in the same process.
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
    End Sub

    <Fact>
    Public Sub J004_1_PrinterWritesATwoPagePdf()
        ' The temp file has a fixed name, so each run overwrites the PDF of the previous run.
        Dim file = Path.Combine(Path.GetTempPath(), "P004-1.pdf")
        ' CreateObject returns Object, so every member call below binds late at run time, as from
        ' VB6. This needs Option Strict Off for this file.
        Dim prn = CreateObject("Prinevia.EasyWork.VB6.EasyVb6PdfPrinter")
        prn.Vb6DocumentName = file
        prn.Vb6CurrentX = 1134 : prn.Vb6CurrentY = 1134
        ' A VB6 colour is a BGR Long, so &HFF is pure red. The getter is expected to give back the
        ' ARGB value of Color.Red (-65536 as Int32), not the &HFF written.
        prn.Vb6ForeColor = &HFF ' VB6 RGB(255, 0, 0)
        Assert.Equal(Color.Red.ToArgb(), CInt(prn.Vb6ForeColor))
        prn.Vb6Print("Factuur 1")
        prn.Vb6PaintPicture(New Bitmap(40, 30), 1134, 2000, 2400, 1800)
        prn.Vb6NewPage()
        prn.Vb6Print("Pagina 2")
        ' The page counter is 2 after one NewPage.
        Assert.Equal(2, prn.Vb6Page)
        ' The assert expects 0 from EndDoc when the file is written.
        Assert.Equal(0, prn.Vb6EndDoc())
        ' The file is read as Latin-1, so each byte becomes one char and binary streams cannot
        ' break decoding. The \b and (?!s) keep the "/Type /Pages" tree node out, so only leaf
        ' page objects are counted.
        Assert.Equal(2, Regex.Matches(IO.File.ReadAllText(file, Text.Encoding.GetEncoding(28591)), "/Type\s*/Page\b(?!s)").Count)
    End Sub

    <Fact>
    Public Sub J004_2_IbanPassThroughs()
        Dim iban = CreateObject("Prinevia.EasyWork.VB6.IBAN")
        ' One tuple compare checks three results: the checksum is valid, the BIC is derived, and
        ' the old account number is the IBAN's account part "0417164300" without its leading zero.
        Assert.Equal((True, "ABNANL2A", "417164300"), (CBool(iban.IBANCheck("NL91ABNA0417164300")), CStr(iban.BICFromIBAN("NL91ABNA0417164300")), CStr(iban.OldNumberFromIBAN("NL91ABNA0417164300"))))
        ' Changing the last digit breaks the ISO 13616 mod-97 check, so IBANCheck gives False.
        Assert.False(iban.IBANCheck("NL91ABNA0417164301"))
    End Sub

    <Fact>
    Public Sub J004_3_CreditTransferExportedWithDerivedBic()
        Dim file = Path.Combine(Path.GetTempPath(), "P004-3.xml")
        Dim sepa = CreateObject("Prinevia.EasyWork.VB6.SEPA_Betaling")
        ' Before CreateBatch, AddBetaling refuses a payment and ExportBestand refuses to write, so
        ' a batch must exist first.
        Assert.False(sepa.AddBetaling("B0", "Vooraf", "NL20INGB0001234567", "", "Geen batch", 1.0))
        Assert.False(sepa.ExportBestand(file))
        ' The batch carries the debtor IBAN; its derived BIC is the first BIC in the exported
        ' file.
        Assert.True(sepa.CreateBatch("BET1", New Date(2024, 6, 3), "Garage", "NL91ABNA0417164300"))
        Assert.True(sepa.AddBetaling("B1", "Onderdelen BV", "NL20INGB0001234567", "INGBNL2A", "Inkoop 1", 310.0))
        Assert.True(sepa.AddBetaling("B2", "Banden", "NL44RABO0123456789", " ", "Inkoop 2", 89.95))
        ' A zero amount is refused, so B3 never reaches the EndToEndId list.
        Assert.False(sepa.AddBetaling("B3", "Nul", "NL44RABO0123456789", "", "Nul", 0.0))
        Assert.True(sepa.ExportBestand(file))
        Dim doc = XDocument.Load(file)
        ' Matching on LocalName ignores the XML namespace of the exported file.
        Assert.Equal({"B1", "B2"}, doc.Descendants().Where(Function(e) e.Name.LocalName = "EndToEndId").Select(Function(e) e.Value))
        ' The order is the debtor BIC, then one BIC per payment in added order: B1 keeps its given
        ' BIC, and B2 gets one derived from its IBAN.
        Assert.Equal({"ABNANL2A", "INGBNL2A", "RABONL2U"}, doc.Descendants().Where(Function(e) e.Name.LocalName = "BIC").Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub J004_4_CatalogueDialogThenCartLines()
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6")
        Using Screen003.CatalogueUser(Keys.F12)
            Assert.True(lio.ShowDialog(m_ghs, "ghs-demo-key", "garage", "welkom01", "1-ABC-23"))
        End Using
        Assert.Equal(1, lio.GetCartItemsCount())
        ' The variables carry the types GetArtikel writes. A late-bound call copies ByRef
        ' arguments back into plain variables, so the values arrive here.
        Dim nr = "", groep = "", intern = "", oms = "", netto = 0.0, bruto = 0.0, aantal = 0.0
        Assert.True(lio.GetArtikel(0, nr, groep, intern, oms, netto, bruto, aantal))
        ' The assert reads the line: nett 41.6, gross 64.0 and quantity 3.0.
        Assert.Equal(("0 986 479 098", "P2001", 41.6, 64.0, 3.0), (nr, intern, netto, bruto, aantal))
        ' The marker value shows whether the failing call below writes to the variable.
        intern = "-"
        ' The cart holds one line, so index 1 is out of range and gives False.
        Assert.False(lio.GetArtikel(1, nr, groep, intern, oms, netto, bruto, aantal))
        ' The marker survives, so a refused index leaves the ByRef arguments unchanged.
        Assert.Equal("-", intern)
    End Sub

    <Fact>
    Public Sub WrongLoginShowsTheErrorAndGivesFalse()
        ' shown receives the title of the form the Screen003 callback is given.
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6"), shown As String = Nothing
        Using New Screen003(Sub(f) shown = f.Text, Screen003.Answer(0))
            Assert.False(lio.ShowDialog(m_ghs, "ghs-demo-key", "garage", "fout", "1-ABC-23"))
        End Using
        Assert.Equal("Webservice fout...", shown)
    End Sub

    <Fact>
    Public Sub J004_5_OrderFromVb6GivesTheOrderNumber()
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6")
        ' BestellijstSetup comes before any Add or Bestellen; OrderWithoutListGivesMinusOne shows
        ' Bestellen without a list gives -1.
        lio.BestellijstSetup(m_ghs, "ghs-demo-key", "garage", "welkom01")
        Using New Screen003(Screen003.Answer(1))
            lio.BestellijstAdd("W 712/95", "G", "1", "P1003", "Oliefilter", 0.0, 0.0, 2.0)
            lio.BestellijstAdd("GDB1550", "G", "2", "", "Remblokken", 0.0, 0.0, 1.0)
            ' The test checks only that the order number is above 1000.
            Assert.True(lio.BestellijstBestellen("WO-1", "spoed", 1, "16122026", True) > 1000)
        End Using
    End Sub

    <Fact>
    Public Sub OrderWithoutListGivesMinusOne()
        Dim lio = CreateObject("Prinevia.EasyWork.VB6.IxveLioVb6")
        Using New Screen003(Screen003.Answer(0))
            Assert.Equal(-1, lio.BestellijstBestellen("WO-1", "", 0, "", False))
        End Using
    End Sub

    <Fact>
    Public Sub J004_6_UpdateCheckShowsTheDialogOnlyForANewerVersion()
        ' The assembly's My.MySettings.Default is reached through reflection and then written
        ' through the ApplicationSettingsBase indexer.
        Dim settings = CType(GetType(Prinevia.EasyWork.VB6.IBAN).Assembly.GetType("Prinevia.EasyWork.VB6.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        ' This changes the in-memory setting so CheckVersion reads the stub page; nothing calls
        ' Save.
        settings("VersionPageUrl") = m_services & "/download/_latestversion.htm"
        Dim shown As New List(Of String)
        ' Both versions get 5140 back. The callback records and closes a form each time one opens,
        ' so the list shows how often the dialog appeared.
        For Each v In {5130, 5140}
            Using New Screen003(Sub(f)
                                    shown.Add(f.Text)
                                    Screen003.Key(f, Keys.F4)
                                End Sub)
                Assert.Equal(5140, CreateObject("Prinevia.EasyWork.VB6.Interop.frmCheckUpdate").CheckVersion(v))
            End Using
        Next
        ' A single title means the dialog appeared for 5130 only; 5140 is not newer than the page,
        ' so no form opened for it.
        Assert.Equal({"Easy-work versie informatie"}, shown)
    End Sub

End Class
