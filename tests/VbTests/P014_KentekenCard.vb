' Tests of part 014 PrineviaKentekenCard; the card reader is the stubs/EVR stand-in (a card is a file in the folder EVR_READER names).
Imports System.Collections.Concurrent
Imports System.IO
Imports EVR.Reader
Imports Prinevia.KentekenCard
Imports Xunit

Public Class P014_KentekenCard
    Implements IDisposable

    Private Shared ReadOnly TestData As String = Path.Combine(Path.GetDirectoryName(GetType(P014_KentekenCard).Assembly.Location), "TestData")
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "P014-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_Events As New BlockingCollection(Of Object)

    ''' <summary>A reader on a fresh folder; its events (CardInfo, "removed" or the error text) go to m_Events.</summary>
    Private Function NewReader() As Reader
        Directory.CreateDirectory(m_Folder)
        Environment.SetEnvironmentVariable("EVR_READER", m_Folder)
        Dim r As New Reader(New List(Of String) From {Path.Combine(TestData, "CSCA test.cer")}) With {.CardReadDelayMs = 0}
        AddHandler r.CardInserted, Sub(ci) m_Events.Add(ci)
        AddHandler r.CardRemoved, Sub(ci) m_Events.Add("removed")
        AddHandler r.CardError, Sub(msg) m_Events.Add(msg)
        Return r
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(m_Folder) Then Directory.Delete(m_Folder, True)
    End Sub

    Private Function NextEvent() As Object
        Dim ev As Object = Nothing
        Assert.True(m_Events.TryTake(ev, 15000), "no reader event")
        Return ev
    End Function

    Private Function Insert(lines As IEnumerable(Of String)) As Object
        File.WriteAllLines(Path.Combine(m_Folder, "card.txt"), lines)
        Return NextEvent()
    End Function

    Private Shared Function CardLines() As String()
        Return File.ReadAllLines(Path.Combine(TestData, "kentekencard.txt"))
    End Function

    <Fact>
    Public Sub J014_1_InsertedCardIsReadAndRemoved()
        Dim r = NewReader()
        Dim ci = Assert.IsType(Of CardInfo)(Insert(CardLines()))
        Assert.Equal("7-KZL-59", ci.Kenteken_A)
        Assert.Equal("GOLF VARIANT", ci.Handelsbenaming_D3)
        Assert.Equal("20190702", ci.Tenaamstelling_I)
        File.Delete(Path.Combine(m_Folder, "card.txt"))
        Assert.Equal("removed", NextEvent())
        r.StopReader()
    End Sub

    <Fact>
    Public Sub J014_2_FrontAndBackAreDrawn()
        Dim ci As New CardInfo
        ci.SetTestData("12-AB-34")
        For Each bmp In {ci.GetCardFrontAsBitmap(), ci.GetCardBackAsBitmap()}
            Assert.Equal(New Size(586, 369), bmp.Size)
            Assert.True(Enumerable.Range(0, 586).Any(Function(x) Enumerable.Range(0, 369).Any(Function(y) bmp.GetPixel(x, y).A > 0 AndAlso bmp.GetPixel(x, y).R < 128)))
        Next
        Dim back = ci.GetCardBackAsControl().Controls.OfType(Of Label)().Select(Function(l) l.Text).ToList()
        Assert.Equal({"MA3EFA11S00481302", "SUZUKI", "M1 AB", "-", "-", "-", "ALTO", "-"}, back.Take(8))
        Assert.Contains("805 kg", back)
        Assert.Contains("12-AB-34", ci.GetCardFrontAsControl().Controls(0).Controls.OfType(Of Label)().Select(Function(l) l.Text))
    End Sub

    ''' <summary>A card whose data no CSCA certificate signed is invalid; an unreadable one is a card fault and slows the next read by 500 ms.</summary>
    <Fact>
    Public Sub ChangedOrBrokenCardRaisesCardError()
        Dim r = NewReader()
        Assert.Equal("Ongeldige kaart", Insert(CardLines().Select(Function(l) If(l.StartsWith("A="), "A=99-XX-99", l))))
        Assert.Equal(400, r.CardReadDelayMs)
        File.Delete(Path.Combine(m_Folder, "card.txt"))
        Assert.Equal("removed", NextEvent())
        Dim msg = CStr(Insert({"kapot"}))
        Assert.StartsWith("Kaart fout:", msg)
        Assert.Contains("Ongeldige regel: kapot", msg)
        Assert.Equal(900, r.CardReadDelayMs)
        r.StopReader()
    End Sub

    ''' <summary>When handling a read fails, the reader is rebuilt with the same CSCA certificates, so the card is read again and found valid.</summary>
    <Fact>
    Public Sub ReaderRebuiltAfterAFailedReadKeepsItsCertificates()
        Dim r = NewReader()
        Dim fail = True
        AddHandler r.CardInserted, Sub(ci)
                                       If fail Then fail = False : Throw New InvalidOperationException("scherm")
                                   End Sub
        Assert.IsType(Of CardInfo)(Insert(CardLines()))
        Assert.Equal("Kaart leesfout!", NextEvent())
        Assert.Equal("7-KZL-59", Assert.IsType(Of CardInfo)(NextEvent()).Kenteken_A)
        r.StopReader()
    End Sub

    ''' <summary>The front shows dates as day-month-year, the report code from the VIN, and wraps name (35) and address (30) over two lines.</summary>
    <Fact>
    Public Sub FrontConvertsDatesAndWrapsNameAndAddress()
        Dim a As New RegistrationA With {.A = "1-ABC-23", .E = "WVWZZZ1JZ3W386752", .C11 = "Jansen-van der Berg Oetgens van Waveren", .C13 = "Lange Nieuwstraat 125 3512 PN Utrecht"}
        Dim ci As New CardInfo
        ci.SetData(a, Nothing, New RegistrationC With {.B1 = "20030415", .I = "bad"})
        Assert.Equal("6752", ci.Meldcode)
        Dim front = ci.GetCardFrontAsControl().Controls(0).Controls.OfType(Of Label)().ToDictionary(Function(l) l.Name, Function(l) l.Text)
        Assert.Equal("15-04-2003", front("lblB1"))
        Assert.Equal("bad", front("lblI"))
        Assert.Equal({"Jansen-van der Berg Oetgens van", "Waveren"}, {front("lblC11_1"), front("lblC11_2")})
        Assert.Equal({"Lange Nieuwstraat 125 3512 PN", "Utrecht"}, {front("lblC13_1"), front("lblC13_2")})
    End Sub

End Class
