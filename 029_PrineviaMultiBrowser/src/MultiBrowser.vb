' Wraps either the WinForms WebBrowser control or a WebView2 control behind one control, choosing
' between them by BrowserMode. The mode starts UnSet and is fixed by its first assignment, or
' taken from the shared DefaultBrowserMode on the first navigation or history query. Setting it
' builds the inner browser once construction has finished and the control has no child controls,
' and ParentChanged retries the build. Each property and method switches on the mode and forwards
' to the active browser. WebView2 finishes starting asynchronously, so context-menu settings and
' POST or header navigations requested earlier are held in fields and replayed when
' CoreWebView2InitializationCompleted fires.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

<ToolboxBitmap(GetType(WebBrowser))>
<ToolboxItem(True)>
Partial Public Class MultiBrowser

    ''' <summary>
    ''' Several names share one value, so Chromium, InternetExplorer, CLR and DotNetWebBrowser
    ''' compare equal to WebView2 or DotNet. Every Select Case branch on DotNet or WebView2
    ''' therefore also covers its aliases, and Enum.ToString cannot tell which alias was used.
    ''' </summary>
    Public Enum BrowserModes
        UnSet
        DotNet
        WebView2
        Chromium = WebView2
        InternetExplorer = DotNet
        CLR = DotNet
        DotNetWebBrowser = DotNet
    End Enum

    ''' <summary>
    ''' Holds a navigation that needs a custom request (POST body or extra headers), so it can be
    ''' parked until CoreWebView2 exists.
    ''' </summary>
    Private Class Webview2NavigationData

        Public Property Url As String
        Public Property PostData As Byte()
        Public Property AdditionalHeaders As String
    End Class

    ''' <summary>
    ''' Holds settings assigned while CoreWebView2 is still Nothing. The completion handler copies
    ''' them onto CoreWebView2.Settings. EnableContextMenus defaults to True, which keeps the menus
    ''' on unless a caller turns them off.
    ''' </summary>
    Private Class WebView2LateInitSettings
        Public Property EnableContextMenus As Boolean = True
    End Class

    Private _initialized As Boolean = False
    Private WithEvents _webBrowser As WebBrowser
    Private WithEvents _webview2 As WebView2
    Private _webview2Settings As CoreWebView2Settings
    ''' <summary>
    ''' Set only when a custom-request navigation arrives before initialization completes. It is
    ''' cleared by any later navigation, so only the most recent pending request is replayed.
    ''' </summary>
    Private _webview2NavigationData As Webview2NavigationData
    Private _webview2LateInitSettings As New WebView2LateInitSettings

    Public Event Navigated As NavigatedEventHandler
    Public Event Navigating As NavigatingEventHandler
    Public Event DocumentCompleted As DocumentCompletedEventHandler
    Public Event ConsoleMessage As ConsoleMessageEventHandler
    Public Event KeyDown As KeyDownEventHandler

    ''' <summary>
    ''' Shared by all instances and read only when an instance's mode is still UnSet. Changing it
    ''' does not affect instances whose browser already exists.
    ''' </summary>
    Public Shared Property DefaultBrowserMode As BrowserModes = BrowserModes.DotNet
    Private _browserMode As BrowserModes = BrowserModes.UnSet

    Public Property Url As Uri
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.Url
                Case BrowserModes.WebView2
                    Return _webview2.Source
                Case Else
                    Return Nothing
            End Select
        End Get
        Set(value As Uri)
            ' A null or empty Uri leaves an UnSet control untouched, so no browser is created just
            ' to show nothing.
            If BrowserMode = BrowserModes.UnSet Then
                If Not String.IsNullOrEmpty(value?.ToString) Then
                    BrowserMode = DefaultBrowserMode
                End If
            End If
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.Url = value
                Case BrowserModes.WebView2
                    ' A null Uri becomes about:blank because NavigateWebView2 builds a Uri from
                    ' the string. OriginalString passes the text exactly as the caller wrote it.
                    NavigateWebView2(New Webview2NavigationData With {.Url = If(value Is Nothing, "about:blank", value.OriginalString)})
            End Select
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    ' ToString(4) gives all four version parts, for example
                    ' major.minor.build.revision.
                    Return _webBrowser.Version.ToString(4)
                Case BrowserModes.WebView2
                    ' The environment exists only after asynchronous initialization, so an early
                    ' call falls through to "Unknown", as does UnSet mode.
                    If _webview2?.CoreWebView2?.Environment IsNot Nothing Then
                        Return _webview2.CoreWebView2.Environment.BrowserVersionString
                    End If
            End Select
            Return "Unknown"
        End Get
    End Property

    Private Sub MultiBrowser_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

    End Sub

    ''' <summary>
    ''' The constructor's build attempt creates nothing while the mode is UnSet. This retry covers a
    ''' mode that was set before _initialized became True, since repeating the same mode value skips
    ''' the build.
    ''' </summary>
    Private Sub MultiBrowser_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        If Me.Parent IsNot Nothing Then
            InitializeBrowserComponent()
        End If
    End Sub

    Public Property ScrollBarsEnabled As Boolean
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.ScrollBarsEnabled
                ' WebView2 has no matching switch here, so the getter reports a fixed value and
                ' the setter ignores it.
                Case BrowserModes.WebView2
                    Return True
            End Select
            Return False
        End Get
        Set(value As Boolean)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.ScrollBarsEnabled = value
            End Select
        End Set
    End Property

    Public Property ScriptErrorsSuppressed As Boolean
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.ScriptErrorsSuppressed
                Case BrowserModes.WebView2
                    Return False
            End Select
            Return False
        End Get
        Set(value As Boolean)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.ScriptErrorsSuppressed = value
            End Select
        End Set
    End Property

    Public Property AllowWebbrowserDrop As Boolean
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.AllowWebBrowserDrop
                Case BrowserModes.WebView2
                    Return _webview2.AllowExternalDrop
            End Select
            Return False
        End Get
        Set(value As Boolean)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.AllowWebBrowserDrop = value
                Case BrowserModes.WebView2
                    _webview2.AllowExternalDrop = value
            End Select
        End Set
    End Property

    Public Property WebBrowserShortcutsEnabled As Boolean
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.WebBrowserShortcutsEnabled
                Case BrowserModes.WebView2
                    Return True
            End Select
            Return False
        End Get
        Set(value As Boolean)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.WebBrowserShortcutsEnabled = value
            End Select
        End Set
    End Property

    Public Property IsWebBrowserContextMenuEnabled As Boolean
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.IsWebBrowserContextMenuEnabled
                Case BrowserModes.WebView2
                    ' Before initialization, the value lives in _webview2LateInitSettings. Reads
                    ' and writes stay consistent until the completion handler copies it over.
                    If _webview2.CoreWebView2 IsNot Nothing Then
                        Return _webview2.CoreWebView2.Settings.AreDefaultContextMenusEnabled
                    Else
                        Return _webview2LateInitSettings.EnableContextMenus
                    End If
            End Select
            Return False

        End Get
        Set(value As Boolean)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.IsWebBrowserContextMenuEnabled = value
                Case BrowserModes.WebView2
                    If _webview2.CoreWebView2 IsNot Nothing Then
                        _webview2.CoreWebView2.Settings.AreDefaultContextMenusEnabled = value
                    Else
                        _webview2LateInitSettings.EnableContextMenus = value
                    End If
            End Select
        End Set
    End Property

    Public Property DocumentText As String
        Get
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.DocumentText
                Case BrowserModes.WebView2
                    Dim returnValue As String = ""
                    If _webview2.CoreWebView2 IsNot Nothing Then
                        ' Returns only the body's outerHTML, not the whole document.
                        ' ExecuteScriptAsync yields the script result JSON-encoded, so the markup
                        ' arrives as a quoted JSON string.
                        Dim scriptTask = _webview2.CoreWebView2.ExecuteScriptAsync($"document.body.outerHTML")
                        ' Pumps the message loop until the script finishes, because the task
                        ' completes through UI-thread messages. The property getter cannot await.
                        Do Until scriptTask.IsCompleted
                            Application.DoEvents()
                        Loop
                        returnValue = scriptTask.GetAwaiter().GetResult()
                    End If
                    Return returnValue
            End Select
            Return ""
        End Get
        Set(value As String)
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.DocumentText = value
                Case BrowserModes.WebView2
                    ' A WebView2 setter replaces the page by navigating to the string. Any
                    ' Navigating and Navigated handlers therefore run as for a normal navigation.
                    _webview2.NavigateToString(value)
            End Select
        End Set
    End Property

    Public ReadOnly Property CanGoback As Boolean
        Get
            ' Reading this property can fix the mode and build the browser as a side effect,
            ' because the inner control must exist before its history can be queried.
            If BrowserMode = BrowserModes.UnSet Then
                BrowserMode = DefaultBrowserMode
            End If
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.CanGoBack
                Case BrowserModes.WebView2
                    Return _webview2.CanGoBack
            End Select
            Return False
        End Get
    End Property

    Public ReadOnly Property CanGoForward As Boolean
        Get
            If BrowserMode = BrowserModes.UnSet Then
                BrowserMode = DefaultBrowserMode
            End If
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    Return _webBrowser.CanGoForward
                Case BrowserModes.WebView2
                    Return _webview2.CanGoForward
            End Select
            Return False
        End Get
    End Property

    <DefaultValue(GetType(BrowserModes), "UnSet")>
    Public Property BrowserMode As BrowserModes
        Get
            Return _browserMode
        End Get
        Set(value As BrowserModes)
            ' Assigning the current value does not rerun initialization. Once a browser exists
            ' the mode stays the one of that browser.
            If value <> _browserMode AndAlso _webBrowser Is Nothing AndAlso _webview2 Is Nothing Then
                _browserMode = value
                InitializeBrowserComponent()
            End If
        End Set
    End Property

    Public Sub New()

        ' Leaves SystemDefault alone so the operating system chooses protocols. Otherwise it adds
        ' TLS 1.2 to the existing flags; for example, Ssl3|Tls becomes Ssl3|Tls|Tls12. The setting
        ' is process-wide and affects every HTTP client in the process.
        If System.Net.ServicePointManager.SecurityProtocol <> Net.SecurityProtocolType.SystemDefault Then
            System.Net.ServicePointManager.SecurityProtocol = System.Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
        End If
        ' This call is required by the designer.
        InitializeComponent()
        ' Must be set before the build attempt, because InitializeBrowserComponent does nothing
        ' while _initialized is False.
        _initialized = True
        InitializeBrowserComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Navigate(url As Uri)
        If url IsNot Nothing Then
            ' Uses ToString rather than OriginalString, unlike the Url setter, so the text passed
            ' on is the Uri's canonical form.
            Navigate(url.ToString)
        End If
    End Sub

    Public Sub Navigate(urlString As String)
        ' Null or empty strings are ignored without choosing a mode.
        If Not String.IsNullOrEmpty(urlString) Then
            If BrowserMode = BrowserModes.UnSet Then
                BrowserMode = DefaultBrowserMode
            End If
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    _webBrowser.Navigate(urlString)
                Case BrowserModes.WebView2
                    NavigateWebView2(New Webview2NavigationData With {.Url = urlString})
            End Select
        End If
    End Sub

    Public Sub Navigate(url As Uri, targetFrameName As String, postData() As Byte, additionalHeaders As String)
        If url IsNot Nothing Then
            Navigate(url.ToString, targetFrameName, postData, additionalHeaders)
        End If
    End Sub

    Public Sub Navigate(urlString As String, targetFrameName As String, postData() As Byte, additionalHeaders As String)
        If Not String.IsNullOrEmpty(urlString) Then
            If BrowserMode = BrowserModes.UnSet Then
                BrowserMode = DefaultBrowserMode
            End If
            Select Case BrowserMode
                Case BrowserModes.DotNet
                    ' targetFrameName is used only here. The WebView2 branch has no frame target
                    ' and drops it.
                    _webBrowser.Navigate(urlString, targetFrameName, postData, additionalHeaders)
                Case BrowserModes.WebView2
                    NavigateWebView2(New Webview2NavigationData With {.Url = urlString, .PostData = postData, .AdditionalHeaders = additionalHeaders})
            End Select
        End If
    End Sub

    Private Sub NavigateWebView2(data As Webview2NavigationData)
        If data IsNot Nothing Then
            ' Only requests with a body or headers need CreateWebResourceRequest. Plain URLs go
            ' through Source, which the control itself queues until it is ready.
            If (data.PostData IsNot Nothing AndAlso data.PostData.Length > 0) OrElse
               Not String.IsNullOrWhiteSpace(data.AdditionalHeaders) Then
                If _webview2.CoreWebView2 IsNot Nothing Then
                    _webview2NavigationData = Nothing
                    ' Only headers and no post data give a GET, as in DotNet mode. An empty
                    ' PostData array still yields a zero-length stream.
                    Dim request As CoreWebView2WebResourceRequest = _webview2.CoreWebView2.Environment.CreateWebResourceRequest(data.Url, If(data.PostData Is Nothing OrElse data.PostData.Length = 0, "GET", "POST"), If(data.PostData Is Nothing, Nothing, New MemoryStream(data.PostData)), data.AdditionalHeaders)
                    _webview2.CoreWebView2.NavigateWithWebResourceRequest(request)
                Else
                    ' Parked here because CreateWebResourceRequest needs the environment. The
                    ' initialization handler replays it.
                    _webview2NavigationData = data
                End If
            Else
                _webview2NavigationData = Nothing
                ' New Uri needs an absolute address, so a relative string throws here.
                _webview2.Source = New Uri(data.Url)
            End If
        End If
    End Sub

    Public Function GoBack() As Boolean
        Select Case BrowserMode
            Case BrowserModes.DotNet
                ' WebBrowser.GoBack reports for itself whether it moved. The WebView2 branch
                ' derives the same answer from CanGoBack, because its GoBack returns nothing.
                Return _webBrowser.GoBack
            Case BrowserModes.WebView2
                If _webview2.CanGoBack Then
                    _webview2.GoBack()
                    Return True
                End If
        End Select
        Return False
    End Function

    Public Function GoForward() As Boolean
        Select Case BrowserMode
            Case BrowserModes.DotNet
                Return _webBrowser.GoForward
            Case BrowserModes.WebView2
                If _webview2.CanGoForward Then
                    _webview2.GoForward()
                    Return True
                End If
        End Select
        Return False
    End Function

    Private Sub InitializeBrowserComponent()
        ' Controls.Count = 0 ensures at most one inner browser is ever added. It also means no
        ' browser is created if other child controls were added first.
        If _initialized AndAlso Me.Controls.Count = 0 AndAlso BrowserMode <> BrowserModes.UnSet Then
            If BrowserMode = BrowserModes.DotNet Then
                _webBrowser = New WebBrowser
                _webBrowser.Dock = DockStyle.Fill
                Me.Controls.Add(_webBrowser)
            ElseIf BrowserMode = BrowserModes.WebView2 Then
                _webview2 = New WebView2
                Dim userDataFolderPath As String = Path.Combine(
                    System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData),
                    ".ixnotia_multibrowser")
                ' The control creates the environment from CreationProperties in the background,
                ' so nothing waits on the UI thread; initialization starts here, before a
                ' navigation sets Source. InitializeWebview2 is an Async Sub, so CoreWebView2 stays
                ' Nothing until CoreWebView2InitializationCompleted fires. All instances share the
                ' user data folder under roaming AppData.
                _webview2.CreationProperties = New CoreWebView2CreationProperties With {.UserDataFolder = userDataFolderPath}
                InitializeWebview2(Nothing)
                _webview2.Dock = DockStyle.Fill
                Me.Controls.Add(_webview2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The inner browser is passed as sender, unlike Navigated and Navigating, which pass this
    ''' control.
    ''' </summary>
    Private Sub _webBrowser_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles _webBrowser.DocumentCompleted
        RaiseEvent DocumentCompleted(sender, e)
    End Sub

    Private Sub _webBrowser_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles _webBrowser.Navigated
        RaiseEvent Navigated(Me, e)
    End Sub


    Private Sub _webBrowser_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles _webBrowser.Navigating
        RaiseEvent Navigating(Me, e)
    End Sub

    Private Sub _webBrowser_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles _webBrowser.PreviewKeyDown
        ' Routes the inner browser's key preview through this control's base handler, so
        ' subscribers to this control's PreviewKeyDown see keys typed in the page.
        MyBase.OnPreviewKeyDown(e)
    End Sub

    ''' <summary>
    ''' KeyDown is raised only from WebView2. DotNet mode reports keys through PreviewKeyDown
    ''' instead.
    ''' </summary>
    Private Sub _webview2_KeyDown(sender As Object, e As KeyEventArgs) Handles _webview2.KeyDown
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub _webview2_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles _webview2.NavigationCompleted
        ' Fires for failed and cancelled navigations too, because IsSuccess is not checked. The
        ' URL reported is the control's current Source.
        RaiseEvent Navigated(Me, New WebBrowserNavigatedEventArgs(_webview2.Source))
    End Sub

    Private Sub _webview2_NavigationStarting(sender As Object, e As CoreWebView2NavigationStartingEventArgs) Handles _webview2.NavigationStarting
        Dim args As New WebBrowserNavigatingEventArgs(New Uri(e.Uri), "")
        RaiseEvent Navigating(Me, args)
        ' Copying Cancel back lets a Navigating subscriber stop a WebView2 navigation the same way
        ' it stops a WebBrowser one.
        e.Cancel = args.Cancel
    End Sub

    Private Sub _webview2_CoreWebView2InitializationCompleted(sender As Object, e As CoreWebView2InitializationCompletedEventArgs) Handles _webview2.CoreWebView2InitializationCompleted
        If e.IsSuccess Then
            ' DOMContentLoaded fires once the DOM is parsed, which can be before images and other
            ' subresources finish. DocumentCompleted can therefore come earlier than in DotNet
            ' mode.
            AddHandler _webview2.CoreWebView2.DOMContentLoaded, AddressOf _webview2_DOMContentLoaded
            _webview2.CoreWebView2.Settings.AreDefaultContextMenusEnabled = _webview2LateInitSettings.EnableContextMenus
            _webview2.CoreWebView2.Settings.AreDevToolsEnabled = False
            _webview2.CoreWebView2.Settings.AreBrowserAcceleratorKeysEnabled = False
            ' Passing Nothing when no navigation is pending does nothing, so this call is harmless
            ' on a normal startup.
            NavigateWebView2(_webview2NavigationData)
        End If
    End Sub

    Private Sub _webview2_DOMContentLoaded(sender As Object, e As CoreWebView2DOMContentLoadedEventArgs)
        ' Here the sender is the CoreWebView2 object, not this control or the WebView2 control.
        RaiseEvent DocumentCompleted(sender, New WebBrowserDocumentCompletedEventArgs(_webview2.Source))
    End Sub

    Private Sub MultiBrowser_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' The handler must be removed while CoreWebView2 still exists, so the order is remove
        ' first, then Dispose. The fields are not cleared, so the mode stays WebView2.
        If BrowserMode = BrowserModes.WebView2 Then
            If _webview2?.CoreWebView2 IsNot Nothing Then
                RemoveHandler _webview2.CoreWebView2.DOMContentLoaded, AddressOf _webview2_DOMContentLoaded
            End If
            _webview2?.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Async Sub returns to the caller at the first Await, so the build continues while the
    ''' environment is created. A failure surfaces only through CoreWebView2InitializationCompleted
    ''' with IsSuccess False.
    ''' </summary>
    Private Async Sub InitializeWebview2(coreWebView2Environment As CoreWebView2Environment)
        Await _webview2.EnsureCoreWebView2Async(coreWebView2Environment)
    End Sub

    ''' <summary>
    ''' Delegates mirror the WinForms WebBrowser handler signatures, so existing handlers can be
    ''' attached to either mode unchanged.
    ''' </summary>
    Public Delegate Sub ConsoleMessageEventHandler(ByVal sender As Object, ByVal e As MultiBrowserMessageArgs)
    Public Delegate Sub DocumentCompletedEventHandler(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
    Public Delegate Sub KeyDownEventHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Delegate Sub NavigatedEventHandler(ByVal sender As Object, ByVal e As WebBrowserNavigatedEventArgs)
    Public Delegate Sub NavigatingEventHandler(ByVal sender As Object, ByVal e As WebBrowserNavigatingEventArgs)

End Class
