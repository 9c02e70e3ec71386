' Jobs of part 029 PrineviaMultiBrowser (callers: the 011 and 020 screens). Under Mono the DotNet mode runs on the stubs/MonoWebKit engine (MONO_BROWSER_ENGINE=webkit); WebView2 needs Windows.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Prinevia.MultiBrowser

Partial Public Class HostJobs

    ''' <summary>J029-1 [url]: shows a stand-in webshop page in a MultiBrowser on a form, posts a login form with a header, sets a document,
    ''' goes back, and prints the events and page titles received; then tries the WebView2 mode.</summary>
    Public Shared Sub J029_1(args As String())
        ' The engine variable is only set when it is absent, so a value already in the environment
        ' wins. It is set before any MultiBrowser is created in this process.
        If Environment.GetEnvironmentVariable("MONO_BROWSER_ENGINE") Is Nothing Then Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Dim services = Setting("ServicesUrl")
        ' A first job argument replaces the default URL, which is built from the ServicesUrl
        ' setting.
        Dim url = Arg(args, 0, services & "/mgv3/?login=garage&password=tp2024&auto=12-ABC-3")
        ' Counts DocumentCompleted events. The wait helper compares this count with a snapshot to
        ' detect a new page load.
        Dim completed = 0
        Using f As New Form With {.Text = "J029-1", .Width = 800, .Height = 600}
            Dim b As New MultiBrowser With {.Dock = DockStyle.Fill}
            f.Controls.Add(b)
            f.Show()
            b.BrowserMode = MultiBrowser.BrowserModes.InternetExplorer
            AddHandler b.Navigating, Sub(s, e) Console.WriteLine("  Navigating " & e.Url.ToString())
            AddHandler b.Navigated, Sub(s, e) Console.WriteLine("  Navigated " & e.Url.ToString())
            AddHandler b.DocumentCompleted, Sub(s, e)
                                                 Console.WriteLine("  DocumentCompleted {0}: ""{1}"", {2} chars", e.Url, PageTitle(b.DocumentText), b.DocumentText.Length)
                                                 completed += 1
                                             End Sub
            Console.WriteLine("mode {0}, engine version {1}", b.BrowserMode, b.Version)
            ' Pumps the message loop every 20 ms so that browser events can fire. It stops once
            ' completed rises above its value at the call, or after 10 seconds. A timeout is only
            ' printed, and the job carries on.
            Dim wait = Sub(what As String)
                           Dim before = completed
                           Dim t0 = Now
                           While completed = before AndAlso (Now - t0).TotalSeconds < 10
                               Application.DoEvents()
                               Threading.Thread.Sleep(20)
                           End While
                           If completed = before Then Console.WriteLine("  no DocumentCompleted for " & what)
                       End Sub
            Console.WriteLine("GET " & url)
            b.Navigate(url)
            wait(url)
            Dim post = services & "/partscat/"
            Console.WriteLine("POST " & post & " (form data and an extra header)")
            ' The post data is sent as UTF-8 form-encoded bytes. The header argument holds several
            ' headers separated by CRLF, and "_self" targets the browser's own frame.
            b.Navigate(post, "_self", Encoding.UTF8.GetBytes("usr=garage&pwd=pc2024&cat=BWH1&license=12ABC3"), "Content-Type: application/x-www-form-urlencoded" & vbCrLf & "X-Job: J029-1")
            wait(post)
            ' Nothing waits after DocumentText is set, so the title printed next is read straight
            ' back from the property.
            b.DocumentText = "<html><head><title>Eigen document</title></head><body>J029-1</body></html>"
            Console.WriteLine("DocumentText set: ""{0}""", PageTitle(b.DocumentText))
            ' GoBack's return value is printed before waiting for a further DocumentCompleted.
            Console.WriteLine("GoBack: {0}", b.GoBack())
            wait("back")
        End Using
        Using f As New Form
            ' Any exception while switching this unshown form to Chromium mode is reported by its
            ' base exception, and the job does not fail.
            Try
                Dim w As New MultiBrowser
                f.Controls.Add(w)
                w.BrowserMode = MultiBrowser.BrowserModes.Chromium
                Console.WriteLine("mode {0}: version {1}", w.BrowserMode, w.Version)
            Catch ex As Exception
                Console.WriteLine("mode WebView2 not available here: {0}: {1}", ex.GetBaseException().GetType().Name, ex.GetBaseException().Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first title element's text, matched case-insensitively across line breaks.
    ''' Without one, it strips the tags and trims the result, keeping at most 60 characters. For
    ''' example, "&lt;b&gt;Hi&lt;/b&gt;" gives "Hi", and Nothing is treated as "".
    ''' </summary>
    Private Shared Function PageTitle(html As String) As String
        Dim m = Regex.Match(If(html, ""), "<title>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Return If(m.Success, m.Groups(1).Value, Left(Regex.Replace(If(html, ""), "<[^>]+>", " ").Trim(), 60))
    End Function

End Class
