' Jobs of part 014 PrineviaKentekenCard (caller: 027 frmReadKentekencard); the reader is the stubs/EVR stand-in: a card is a file in the folder EVR_READER names.
Imports System.Collections.Concurrent
Imports System.Drawing.Imaging
Imports System.IO
Imports Prinevia.KentekenCard

Partial Public Class HostJobs

    ''' <summary>J014-1 [out dir] [card file]: inserts the card (a signed test card by default), prints what was read and writes its front and back;
    ''' removes it; then inserts a copy with a changed plate and a broken file.</summary>
    Public Shared Sub J014_1(args As String())
        Dim testData = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestData")
        Dim lines = File.ReadAllLines(Arg(args, 1, Path.Combine(testData, "kentekencard.txt")))
        Dim outDir = Arg(args, 0, Path.GetTempPath())
        Dim folder = Path.Combine(Path.GetTempPath(), "J014-1-reader")
        Directory.CreateDirectory(folder)
        Array.ForEach(Directory.GetFiles(folder), AddressOf File.Delete)
        Environment.SetEnvironmentVariable("EVR_READER", folder)
        Dim events As New BlockingCollection(Of String)
        Dim reader As New Reader(New List(Of String) From {Path.Combine(testData, "CSCA test.cer")}) With {.CardReadDelayMs = 400}
        AddHandler reader.CardReading, Sub() Console.WriteLine("  CardReading")
        AddHandler reader.CardRemoved, Sub(ci) events.Add("CardRemoved")
        AddHandler reader.CardError, Sub(msg) events.Add("CardError: " & msg.Replace(vbNewLine, " / "))
        AddHandler reader.CardInserted,
            Sub(ci)
                For Each p In GetType(CardInfo).GetProperties()
                    Console.WriteLine("  {0} = {1}", p.Name, p.GetValue(ci))
                Next
                For Each side In {("front", ci.GetCardFrontAsBitmap()), ("back", ci.GetCardBackAsBitmap())}
                    Dim file = Path.Combine(outDir, $"J014-1-{side.Item1}.png")
                    side.Item2.Save(file, ImageFormat.Png)
                    Console.WriteLine("  {0} {1}x{2} -> {3}", side.Item1, side.Item2.Width, side.Item2.Height, file)
                Next
                events.Add("CardInserted " & ci.Kenteken_A)
            End Sub
        Dim card = Path.Combine(folder, "card.txt")
        For Each insert In {("signed card", lines), ("changed plate", lines.Select(Function(l) If(l.StartsWith("A="), "A=99-XX-99", l)).ToArray()), ("broken file", {"kapot"})}
            Console.WriteLine("insert " & insert.Item1)
            File.WriteAllLines(card, insert.Item2)
            Console.WriteLine(NextEvent(events))
            Console.WriteLine("remove")
            File.Delete(card)
            Console.WriteLine(NextEvent(events))
        Next
        reader.StopReader()
    End Sub

    Private Shared Function NextEvent(events As BlockingCollection(Of String)) As String
        Dim ev As String = Nothing
        Return If(events.TryTake(ev, 15000), ev, "no event in 15 s")
    End Function

    ''' <summary>J014-2 [out dir] [plate]: the sample card (SetTestData) drawn as front and back bitmaps and as the CardFront and CardBack controls (needs a display).</summary>
    Public Shared Sub J014_2(args As String())
        Dim outDir = Arg(args, 0, Path.GetTempPath())
        Dim ci As New CardInfo
        ci.SetTestData(Arg(args, 1, Nothing))
        Console.WriteLine("{0}: meldcode {1}, {2} {3}, first admission {4}", ci.Kenteken_A, ci.Meldcode, ci.Merk_D1, ci.Handelsbenaming_D3, EVR.Utils.Helper.EEYYMMDDToNLDate(ci.EersteToelating_B1))
        Dim images As New List(Of (String, Bitmap)) From {("front", ci.GetCardFrontAsBitmap()), ("back", ci.GetCardBackAsBitmap())}
        For Each c As Control In {ci.GetCardFrontAsControl(), ci.GetCardBackAsControl()}
            Dim form As New Form With {.ClientSize = c.Size}
            form.Controls.Add(c)
            form.Show()
            Application.DoEvents()
            Dim bmp As New Bitmap(c.Width, c.Height)
            Graphics.FromImage(bmp).CopyFromScreen(c.PointToScreen(Point.Empty), Point.Empty, c.Size)
            images.Add((c.GetType().Name, bmp))
        Next
        For Each img In images
            Dim file = Path.Combine(outDir, $"J014-2-{img.Item1}.png")
            img.Item2.Save(file, ImageFormat.Png)
            Console.WriteLine("{0} {1}x{2} -> {3}", img.Item1, img.Item2.Width, img.Item2.Height, file)
        Next
    End Sub

End Class
