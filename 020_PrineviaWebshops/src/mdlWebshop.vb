' Embeds a webshop catalogue in a function-key module. It logs in through a session object picked
' by a factory, then lets the user import the chosen articles or order them. Init must run first:
' it sets the browser mode, obtains the session and starts the login or shop navigation. The
' DocumentCompleted handler then reads the session ID from the login response or from a page
' element. Importing and ordering both refill the shared Artikelen list and close the module. The
' caller reads that list, and Levermethode, afterwards.
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions
Imports Prinevia.MultiBrowser.MultiBrowser
Imports Prinevia.Common.IO.Interfaces
Imports System.Text
Imports System.Text.RegularExpressions
Imports Prinevia.EasyWork.Core.Webshop
Imports Prinevia.Common
Imports Prinevia.Common.Diagnostics
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyWork.Core
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen
Public Class mdlWebshop
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region " Browser "
    ''' <summary>
    ''' Per-user key under HKCU, so writing it needs no machine-wide rights; values under it are
    ''' named after the executable file.
    ''' </summary>
    Private Const cBrowserEmulationKey As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"

    Private Enum BrowserEmulationVersion
        [Default] = 0
        Version7 = 7000
        Version8 = 8000
        Version8Standards = 8888
        Version9 = 9000
        Version9Standards = 9999
        Version10 = 10000
        Version10Standards = 10001
        Version11 = 11000
        Version11Edge = 11001
    End Enum

    Public Enum Browsers
        DotNet
        Chromium
    End Enum

    ''' <summary>
    ''' Returns True once the value has been written or removed. It returns False when the key does
    ''' not exist (OpenSubKey gives Nothing, and nothing is created) or when access is denied; other
    ''' exceptions propagate to the caller.
    ''' </summary>
    Private Shared Function SetBrowserEmulationVersion(browserEmulationVersion As BrowserEmulationVersion) As Boolean
        Dim result As Boolean = False

        Try
            Using key = Registry.CurrentUser.OpenSubKey(cBrowserEmulationKey, True)
                If (key IsNot Nothing) Then
                    ' The first command-line argument is the executable path, so a path ending in
                    ' "App.exe" gives the value name "App.exe".
                    Dim programName As String = System.IO.Path.GetFileName(Environment.GetCommandLineArgs()(0))
                    If (browserEmulationVersion <> BrowserEmulationVersion.Default) Then
                        ' if it's a valid value, update or create the value
                        key.SetValue(programName, CInt(browserEmulationVersion), RegistryValueKind.DWord)
                    Else
                        ' otherwise, remove the existing value
                        key.DeleteValue(programName, False)
                    End If

                    result = True
                End If
            End Using

        Catch ex1 As SecurityException
            ' The user does not have the permissions required to read from the registry key.
        Catch ex2 As UnauthorizedAccessException
            ' The user does not have the necessary registry rights.
        End Try

        Return result
    End Function

#End Region

    ''' <summary>
    ''' Bound to this control in the constructor and reused for both fetching and ordering.
    ''' </summary>
    Private _ProgressBar As New EcVoortgangsIndicator
    ''' <summary>
    ''' F12 label; indirect ordering changes it to "Afronden" before refreshing the function keys.
    ''' </summary>
    Private _TextAfsluiten As String = "Stoppen"
    ''' <summary>
    ''' Set only by a POST login and cleared by the first DocumentCompleted that extracts the
    ''' session ID.
    ''' </summary>
    Private _IsLoggingIn As Boolean = False
    ''' <summary>
    ''' Assigned by Init; the browser event handlers use it without a null check, so Init has to run
    ''' before navigation events arrive.
    ''' </summary>
    Private _session As IWebshopSession

    ''' <summary>
    ''' Cleared and refilled by Importeren and BestellenDirect; the caller reads it once the module
    ''' has closed.
    ''' </summary>
    Public Property Artikelen As New List(Of Artikel)
    Public Property Levermethode As Levermethode = Nothing
    Public Property AllowDirectBestellen As Boolean = False

    ''' <summary>
    ''' TLS 1.2 is set process-wide and the emulation mode is written before any navigation, because
    ''' Init is what starts the first request. The boolean result of the registry call is not
    ''' checked, so a failure does not stop construction.
    ''' </summary>
    Public Sub New()
        ' Use TLS 1.2
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        InitializeComponent()

        SetBrowserEmulationVersion(BrowserEmulationVersion.Version11Edge)

        _ProgressBar.BaseControl = Me
        _ProgressBar.AutoDisableBaseControl = True
        _ProgressBar.Titel = "Internet communicatie..."
    End Sub

    ''' <summary>
    ''' Returns True as soon as navigation has started, not when the page has loaded.
    ''' AllowDirectBestellen is stored before the session check, so it is set even when Init fails.
    ''' Init returns False when no session is found or when building the login request throws.
    ''' </summary>
    Public Function Init(webshopGegevens As DboWebshopVastGegRow,
                         webshopGegevensPerPC As DboWebshopVastGegPerPCRow,
                         allowDirectBestellen As Boolean, kenteken As String,
                         Optional autoMerkType As String = "",
                         Optional browser As Browsers = Browsers.DotNet) As Boolean

        If browser = Browsers.Chromium Then
            WebBrowserMG.BrowserMode = BrowserModes.Chromium
        Else
            WebBrowserMG.BrowserMode = BrowserModes.DotNetWebBrowser
        End If
        WebBrowserMG.AllowWebbrowserDrop = False
        WebBrowserMG.IsWebBrowserContextMenuEnabled = False
        WebBrowserMG.ScriptErrorsSuppressed = True
        WebBrowserMG.WebBrowserShortcutsEnabled = False

        _session = WebshopSessionFactory.Instance.GetSession(webshopGegevens, webshopGegevensPerPC, kenteken, autoMerkType)
        Me.AllowDirectBestellen = allowDirectBestellen
        If _session Is Nothing Then
            EcMsgBox.Show("Geen geschikte catalogusimplementatie gevonden.", MsgBoxStyle.Exclamation, "", Nothing, False)
            Return False
        End If

        ' For example, a shop named "X" in Chromium mode gives the caption "X (Chromium)".
        Me.Caption = String.Format("{0} ({1})", _session.GetShopNaam(), WebBrowserMG.BrowserMode.ToString())
        Me.GroupControlMain.Text = _session.GetShopNaam()
        Try
            Dim shopUri As Uri = _session.GetShopUri()
            If (Not shopUri Is Nothing) Then
                DebugWriter.Instance.WriteLine("mdlWebShop.Init : URL = {0}", shopUri.ToString())
            Else
                DebugWriter.Instance.WriteLine("mdlWebShop.Init : URL = NULL")
            End If
            Dim loginUri As Uri = _session.GetLoginUri()
            Dim loginHttpMethod As String = _session.GetLoginHttpMethod()
            Dim loginParameters As String = _session.GetLoginParameters()
            Dim loginHeaders As String = _session.GetLoginHeaders()

            ' There are three paths. A POST login sends the parameters as a UTF-8 body. Any other
            ' method appends them to the login URL. With no login URI, the shop URI is opened
            ' directly, and that URI may be Nothing, as the log line above allows.
            If (Not loginUri Is Nothing) Then
                ' The comparison is case-sensitive, so "post" takes the URL-parameter branch.
                If String.Equals(loginHttpMethod, "POST") Then
                    _IsLoggingIn = True
                    Dim postData As Byte() = Encoding.UTF8.GetBytes(loginParameters)
                    If Not String.IsNullOrEmpty(loginHeaders) Then
                        WebBrowserMG.Navigate(loginUri, "_self", postData, loginHeaders)
                    Else
                        ' Without custom headers the body is labelled as form-urlencoded, so the
                        ' parameters must already be encoded as name=value pairs.
                        WebBrowserMG.Navigate(loginUri, "_self", postData, "Content-Type: application/x-www-form-urlencoded")
                    End If
                Else
                    ' Parameters are appended verbatim. An AbsoluteUri ending in "/login" plus
                    ' "?u=a" gives ".../login?u=a", so the session must supply the "?" or "&"
                    ' itself.
                    Dim loginUrl As String = String.Concat(loginUri.AbsoluteUri, loginParameters)
                    WebBrowserMG.Navigate(loginUrl)
                End If
            Else
                WebBrowserMG.Navigate(shopUri)
            End If
            Return True
        Catch ex As Exception
            EcMsgBox.Show("Fout bij het laden van de catalogus : " & ex.Message, MsgBoxStyle.Exclamation, "", Nothing, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same as the full overload, with Nothing for the per-PC data.
    ''' </summary>
    Public Function Init(webshopGegevens As DboWebshopVastGegRow, allowDirectBestellen As Boolean, kenteken As String, Optional autoMerkType As String = "", Optional browser As Browsers = Browsers.DotNet) As Boolean
        Return Init(webshopGegevens, Nothing, allowDirectBestellen, kenteken, autoMerkType, browser)
    End Function

    ''' <summary>
    ''' Only the Chromium mode is disposed here; the caller must invoke this when the module is
    ''' done.
    ''' </summary>
    Public Sub Cleanup()
        If WebBrowserMG.BrowserMode = BrowserModes.Chromium Then
            WebBrowserMG.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' After a POST login the returned page is read once to take the session ID, then the shop
    ''' opens. The HTML is copied before DocumentText is blanked, and _IsLoggingIn is cleared before
    ''' the next Navigate, so the shop page's own completion does not extract again. Other pages give
    ''' the value of the element the session names, when they hold it.
    ''' </summary>
    Private Sub WebBrowserMG_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowserMG.DocumentCompleted
        ' A GET login never sets _IsLoggingIn, so this branch runs only after a POST login.
        If _session.UseRedirectAfterLogin AndAlso _IsLoggingIn Then
            Dim htmlDoc As String = WebBrowserMG.DocumentText
            WebBrowserMG.DocumentText = ""
            _IsLoggingIn = False
            _session.SessionID = _session.GetSessionIdFromDocument(htmlDoc)
            WebBrowserMG.Navigate(_session.GetShopUri())
        ElseIf Not String.IsNullOrEmpty(_session.GetSessionElementId()) Then
            ' The id must be followed by a quote, whitespace or ">", so "sid" does not match
            ' "sid2". For the id "sid" and the tag <input id="sid" value="a&amp;b">, the tag text
            ' up to ">" is captured. The second pattern then yields "a&amp;b", and HtmlDecode
            ' stores "a&b".
            Dim element As String = Regex.Match(WebBrowserMG.DocumentText, "<[^>]*\sid=[""']?" & Regex.Escape(_session.GetSessionElementId()) & "[""'\s>][^>]*").Value
            Dim value As Match = Regex.Match(element, "\svalue=[""']?([^""'\s>]*)")
            If value.Success Then _session.SessionID = Net.WebUtility.HtmlDecode(value.Groups(1).Value)
        End If
    End Sub

    ''' <summary>
    ''' F10 and F11 start ordering and importing, F1 goes back in browser history, and F12 closes
    ''' without importing.
    ''' </summary>
    Private Sub mdlWebshop__FunctietoetsIngedrukt(ByVal functietoets As FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case FunctionButton.FunctionKeys.F1
                WebBrowserMG?.GoBack()
            Case FunctionButton.FunctionKeys.F10
                BestellenDirect()
            Case FunctionButton.FunctionKeys.F11
                Importeren()
            Case FunctionButton.FunctionKeys.F12
                Me.Close(False)
        End Select
    End Sub

    ''' <summary>
    ''' F10 is shown only when direct ordering is allowed, the session has shop data, and the shop
    ''' supports direct or indirect ordering. The null-conditional covers calls made before Init.
    ''' </summary>
    Private Sub mdlWebshop__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Vorige", True, False, control)
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F11, "Importeren", True, False, control)
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12, _TextAfsluiten, True, False, control)
        If AllowDirectBestellen AndAlso
            _session?.WebshopGegevens IsNot Nothing Then
            If _session.KanDirectBestellen() OrElse
                _session.KanInDirectBestellen() Then

                _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F10, "Bestellen", True, False, control)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list is cleared first. A failed fetch therefore leaves it empty, shows the error and
    ''' returns without closing. The Finally block hides the progress indicator on both paths.
    ''' </summary>
    Private Sub Importeren()
        Artikelen.Clear()
        Try
            _ProgressBar.Melding = "Artikelen ophalen"
            _ProgressBar.StepValueMax = 0
            _ProgressBar.StepValue = 0
            _ProgressBar.Show(EcVoortgangStyle.Standaard)

            Artikelen.AddRange(_session.GetArtikelen(True))
        Catch ex As Exception
            EcMsgBox.Show("Fout bij het importeren: " & ex.Message, MsgBoxStyle.OkOnly, "", Nothing, False)
            Return
        Finally
            _ProgressBar.Hide()
        End Try

        Me.Close(False) ' functietoetsen controleert datggrid gewijzigd
    End Sub

    Private Sub BestellenDirect()
        Artikelen.Clear()
        Try
            _ProgressBar.Melding = "Artikelen ophalen"
            _ProgressBar.StepValueMax = 0
            _ProgressBar.StepValue = 0
            _ProgressBar.Show(EcVoortgangStyle.Standaard)

            ' True only when the shop supports neither ordering mode; that value is then passed to
            ' the first article fetch.
            Dim forceSingleHttpRequestArticles As Boolean = Not _session.KanDirectBestellen() AndAlso
                                                              Not _session.KanInDirectBestellen()

            Artikelen.AddRange(_session.GetArtikelen(forceSingleHttpRequestArticles))

            ' Hidden before the modal dialog opens, so the indicator does not stay over it.
            _ProgressBar.Hide()

            If Artikelen IsNot Nothing AndAlso Artikelen.Count > 0 Then
                Using mdlBestellen As New mdlWebshopDirectBestellen
                    With mdlBestellen
                        .Artikelen = Artikelen
                        .Kenteken = _session.GetKenteken()
                        .DirecteBestelModus = _session.KanDirectBestellen()
                        .IndirecteBestelModus = _session.KanInDirectBestellen()
                        ' Delivery methods and the default remark are filled in only for direct
                        ' ordering. For example, the plate "AB-1" gives "Voor kenteken: AB-1".
                        If _session.KanDirectBestellen Then
                            .Levermethoden = _session.GetLevermethoden()
                            If Not String.IsNullOrEmpty(.Kenteken) Then
                                .Opmerking = "Voor kenteken: " & .Kenteken
                            End If
                        End If
                    End With

                    ' Any result other than OK leaves the webshop open, with Artikelen still
                    ' holding the fetched list.
                    If FrmShowUcFunctionKeys.ShowModuleDialog(mdlBestellen, FormBorderStyle.Sizable, False, FormStartPosition.CenterParent, Enums.WindowSizeMode.Normal, Me, False) = DialogResult.OK Then
                        If Not (mdlBestellen.IndirectBestellenActief) Then
                            Dim bestellen = Artikelen.Where(Function(x) x.Bestellen).ToList
                            If Not bestellen Is Nothing Then
                                _ProgressBar.Melding = "Artikelen bestellen"
                                _ProgressBar.StepValueMax = 0
                                _ProgressBar.StepValue = 0
                                _ProgressBar.Show(EcVoortgangStyle.Standaard)

                                ' When the first fetch was called with False, GetArtikelen is
                                ' called again with True before ordering; the list it returns is
                                ' not stored.
                                If Not forceSingleHttpRequestArticles Then
                                    _session.GetArtikelen(True)
                                End If
                                ' Kept on this control so the caller can read the chosen delivery
                                ' method after it closes.
                                Levermethode = mdlBestellen.Levermethode
                                Dim response As WebshopOrderResponse = _session.OrderArtikelen(bestellen, mdlBestellen.Opmerking, Levermethode)
                                _ProgressBar.Hide()

                                ' A failed response only shows a warning; the module still closes
                                ' below.
                                If Not response.OK Then
                                    EcMsgBox.Show("Er is mogelijk iets misgegaan bij het bestellen." &
                                                    "_Neem contact op met uw leverancier.", MsgBoxStyle.Exclamation, "", Nothing, False)
                                End If
                            End If
                            Me.Close(False)
                        Else
                            Dim bestellen = Artikelen.Where(Function(x) x.Bestellen).ToList
                            If Not bestellen Is Nothing Then
                                If bestellen.Count > 0 Then
                                    ' With selected articles in indirect mode, the module stays
                                    ' open so the order can be finished in the webshop. F12 is
                                    ' relabelled, and DialogResult is set to OK without closing.
                                    _TextAfsluiten = "Afronden"
                                    UpdateFunctietoetsen()
                                    EcMsgBox.Show("Rond nu de bestelling af in de webshop." &
                                                  "__Sluit vervolgens de webshop af met 'Afronden' of F12.", MsgBoxStyle.Information, "", Nothing, False)
                                    DialogResult = DialogResult.OK
                                Else
                                    ' Nothing was selected, so the session is refreshed as above
                                    ' and the flow falls back to a plain import, which closes the
                                    ' module.
                                    If Not forceSingleHttpRequestArticles Then
                                        _session.GetArtikelen(True)
                                    End If
                                    Importeren() ' functietoetsen controleert datggrid gewijzigd
                                End If
                            Else
                                If Not forceSingleHttpRequestArticles Then
                                    _session.GetArtikelen(True)
                                End If
                                Importeren() ' functietoetsen controleert datggrid gewijzigd
                            End If
                        End If
                    End If
                End Using
            Else
                EcMsgBox.Show("Er zijn geen artikelen geselecteerd om te bestellen.", MsgBoxStyle.Exclamation, "", Nothing, False)
            End If

        Catch ex As Exception
            EcMsgBox.Show("Fout bij het bestellen: " & ex.Message, MsgBoxStyle.OkOnly, "", Nothing, False)
            _ProgressBar.Hide()
            Artikelen.Clear()
            Me.Close(False)
        End Try
    End Sub

    ''' <summary>
    ''' Reaching a URL the session recognises as checkout triggers an import, which closes the
    ''' module.
    ''' </summary>
    Private Sub WebBrowserMG_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowserMG.Navigating
        If _session.IsCheckoutURL(e.Url) Then
            Importeren()
        End If
    End Sub

    ''' <summary>
    ''' Keys pressed while the browser has focus give the same F11 import and F12 close as the
    ''' function-key bar.
    ''' </summary>
    Private Sub WebBrowserMG_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles WebBrowserMG.PreviewKeyDown
        If e.KeyCode = Keys.F11 Then Importeren()
        If e.KeyCode = Keys.F12 Then Me.Close(False)
    End Sub

    Private Sub WebBrowserMG_KeyDown(sender As Object, e As KeyEventArgs) Handles WebBrowserMG.KeyDown
        If e.KeyCode = Keys.F11 Then Importeren()
        If e.KeyCode = Keys.F12 Then Me.Close(False)
    End Sub
End Class
