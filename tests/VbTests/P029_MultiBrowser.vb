' Tests of part 029 PrineviaMultiBrowser (DotNet mode on the stubs/MonoWebKit engine).
Imports System.Windows.Forms
Imports Prinevia.MultiBrowser.MultiBrowser
Imports Xunit

Public Class P029_MultiBrowser
    Implements IClassFixture(Of ServicesFixture)

    Private ReadOnly m_url As String

    Public Sub New(services As ServicesFixture)
        m_url = services.Url
        ' The engine variable is set in the constructor, so it is already in place before any test
        ' builds a MultiBrowser.
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
    End Sub

    <Fact>
    Public Sub J029_1_ShowsPageWithNavigationEvents()
        Dim events As New List(Of String)
        Using f As New Form
            Dim b As New Prinevia.MultiBrowser.MultiBrowser
            f.Controls.Add(b)
            ' The form is shown before navigating, so the control is created on a live window.
            f.Show()
            AddHandler b.Navigating, Sub(s, e) events.Add("Navigating")
            AddHandler b.Navigated, Sub(s, e) events.Add("Navigated")
            AddHandler b.DocumentCompleted, Sub(s, e) events.Add("DocumentCompleted " & e.Url.AbsolutePath)
            b.Navigate(m_url & "/mgv3?login=garage&password=tp2024&auto=12ABC3")
            Dim t0 = Now
            ' Events arrive through the message loop, so DoEvents is pumped until three events
            ' have come in or 10 seconds have passed. If fewer arrive, the next assertion fails
            ' and shows what was collected.
            While events.Count < 3 AndAlso (Now - t0).TotalSeconds < 10
                Application.DoEvents()
            End While
            Assert.Equal({"Navigating", "Navigated", "DocumentCompleted /mgv3"}, events)
            Assert.Equal(BrowserModes.DotNet, b.BrowserMode)
            Assert.Contains("<title>Mijn Grossier - 12ABC3</title>", b.DocumentText)
        End Using
    End Sub

    <Fact>
    Public Sub ModeStaysWithTheBrowserOnceItIsBuilt()
        Using f As New Form
            Dim b As New Prinevia.MultiBrowser.MultiBrowser
            f.Controls.Add(b)
            b.BrowserMode = BrowserModes.DotNet
            ' Once DotNet has been set, switching to WebView2 is ignored.
            b.BrowserMode = BrowserModes.WebView2
            Assert.Equal(BrowserModes.DotNet, b.BrowserMode)
        End Using
    End Sub

    <Fact>
    Public Sub CallersModeNamesMapOntoTheTwoBrowsers()
        Assert.Equal(BrowserModes.WebView2, BrowserModes.Chromium)
        ' The older mode names are aliases with the same enum values as DotNet or WebView2.
        Assert.True({BrowserModes.InternetExplorer, BrowserModes.CLR, BrowserModes.DotNetWebBrowser}.All(Function(m) m = BrowserModes.DotNet))
    End Sub

End Class
