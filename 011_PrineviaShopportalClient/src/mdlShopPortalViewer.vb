' Hosts a web shop portal inside an embedded browser and turns the user's cart there into either a
' takeover or a direct order. Init stores the ShopPortal and points the browser at its start URL.
' From then on, F11, F12, keys pressed inside the browser and a navigation to a special order URL
' all lead to Verwerk. Verwerk can ask for a delivery method, has the portal process its cart
' items, and closes the viewer unless the portal reports a problem. On close, a portal whose
' result is still Initialized is cancelled and the browser is disposed.
Imports Prinevia.EasyCore.Types
Imports Prinevia.MultiBrowser
Imports Prinevia.EasyCore.WinForms

Public Class mdlShopPortalViewer

#Region "Member Variables"
  ''' <summary>
  ''' Only Init sets this field. The close handler and Verwerk read it without a null check, so Init
  ''' must run before either of them.
  ''' </summary>
  Private m_shopPortal As ShopPortal
#End Region

#Region "Properties"
  ''' <summary>
  ''' When no browser exists, the getter falls through and returns the enum's default value, and the
  ''' setter does nothing.
  ''' </summary>
  Public Property BrowserMode As Prinevia.MultiBrowser.MultiBrowser.BrowserModes
    Get
      If WebBrowserMain IsNot Nothing Then Return WebBrowserMain.BrowserMode
    End Get
    Set(value As Prinevia.MultiBrowser.MultiBrowser.BrowserModes)
      If WebBrowserMain IsNot Nothing Then WebBrowserMain.BrowserMode = value
    End Set
  End Property

  Public Overloads Property Caption() As String
    Get
      Return MyBase.Caption
    End Get
    Set(value As String)
      ' The mode is read only at the moment the caption is set, so a later BrowserMode change does
      ' not update it. For example, setting "Shop" gives "Shop (<mode>)", or "Shop ()" without a
      ' browser, while the group box shows the plain value.
      MyBase.Caption = String.Format("{0} ({1})", value, WebBrowserMain?.BrowserMode.ToString)
      GroupControlMain.Text = value
    End Set
  End Property

  Public ReadOnly Property ShopPortal() As ShopPortal
    Get
      Return m_shopPortal
    End Get
  End Property
#End Region

  Public Sub New()
    InitializeComponent()
    ' Registers the function keys once with no control. The _SetFunctietoetsenVoorControl handler
    ' repeats this for individual controls.
    SetFunctietoetsen(Nothing)
  End Sub


#Region "Closing"
  Private Sub mdlShopPortalViewer__AllowClose(ByRef allow As Boolean) Handles Me._AllowClose
    ' A result still at Initialized when closing means the cart was never taken over, so the portal is
    ' told to cancel.
    If m_shopPortal.Result = ShopPortalResult.Initialized Then m_shopPortal.Cancel()
    ' The browser is disposed only when the close actually goes ahead, so a vetoed close leaves
    ' the page usable.
    If allow Then WebBrowserMain.Dispose()
  End Sub
#End Region

#Region "Functietoetsen"
  Private Sub mdlShopPortalViewer__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
    ' F4 closes without processing, F11 orders directly and F12 takes the cart over. Every other
    ' key falls through with no effect.
    Select Case functietoets
      Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4
        Close(False)
      Case UcFunctieToetsen.FunctionButton.FunctionKeys.F11
        'Bestellen
        Verwerk(True)
      Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12
        'Overnemen
        Verwerk(False)
    End Select
  End Sub


  Private Sub mdlShopPortalViewer__SetFunctietoetsenVoorControl(control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
    SetFunctietoetsen(control)
  End Sub

  Private Sub SetFunctietoetsen(control As System.Windows.Forms.Control)
    _DisableFunctietoetsen(False)
    _SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "", True, False, control)
    _SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F11, "Bestellen", True, False, control)
    _SetFunctietoets(UcFunctieToetsen.FunctionButton.FunctionKeys.F12, "Overnemen", True, False, control)
  End Sub
#End Region

#Region "Methods"
  Public Sub Init(ByVal shopPortal As ShopPortal)
    m_shopPortal = shopPortal
    ' The page appears only after Init has run. A StartURL that is not an absolute URI makes the
    ' Uri constructor throw.
    WebBrowserMain.Url = New Uri(m_shopPortal.StartURL)
  End Sub

  Private Sub Verwerk(ByVal directBestellen As Boolean)
    If directBestellen Then
      Dim gekozenLevermethode As Levermethode = SelecteerLevermethode()
      ' Cancelling the delivery-method dialog aborts the whole action, and the portal is left
      ' untouched.
      If gekozenLevermethode Is Nothing Then Return
      ' The method and the DirectBesteld flag are set before ProcessCartItems is called, and only
      ' on the direct-order path.
      m_shopPortal.DirectBesteldLevermethode = gekozenLevermethode
      m_shopPortal.DirectBesteld = True
    End If
    m_shopPortal.ProcessCartItems()
    ' On Problem the viewer stays open so the user can try again. Otherwise it closes, and the
    ' close handler cancels the portal only if the result is still Initialized.
    If m_shopPortal.Result = ShopPortalResult.Problem Then
      EcMsgBox.Show(String.Format("Fout tijdens het uitlezen van de winkelwagen : {0}", m_shopPortal.LastException.Message), MsgBoxStyle.Exclamation, "", Nothing, False)
    Else
      Close(False)
    End If
  End Sub

#Region "Browser"
  Private Sub WebBrowserMain_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles WebBrowserMain.Navigated
  End Sub

  Private Sub WebBrowserMain_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles WebBrowserMain.PreviewKeyDown
    ' Forwards F1 to F12 typed inside the browser to the function-key handler, passing Nothing as
    ' the control. Only F4, F11 and F12 have any effect there.
    Select Case e.KeyCode
      Case Keys.F1
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, Nothing)
      Case Keys.F2
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F2, Nothing)
      Case Keys.F3
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F3, Nothing)
      Case Keys.F4
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F4, Nothing)
      Case Keys.F5
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F5, Nothing)
      Case Keys.F6
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F6, Nothing)
      Case Keys.F7
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F7, Nothing)
      Case Keys.F8
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F8, Nothing)
      Case Keys.F9
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F9, Nothing)
      Case Keys.F10
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F10, Nothing)
      Case Keys.F11
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F11, Nothing)
      Case Keys.F12
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F12, Nothing)
    End Select
  End Sub

  Private Sub WebBrowserMain_KeyDown(sender As Object, e As KeyEventArgs) Handles WebBrowserMain.KeyDown
    ' Same forwarding as PreviewKeyDown, for keys that reach the browser's KeyDown event.
    Select Case e.KeyCode
      Case Keys.F1
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, Nothing)
      Case Keys.F2
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F2, Nothing)
      Case Keys.F3
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F3, Nothing)
      Case Keys.F4
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F4, Nothing)
      Case Keys.F5
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F5, Nothing)
      Case Keys.F6
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F6, Nothing)
      Case Keys.F7
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F7, Nothing)
      Case Keys.F8
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F8, Nothing)
      Case Keys.F9
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F9, Nothing)
      Case Keys.F10
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F10, Nothing)
      Case Keys.F11
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F11, Nothing)
      Case Keys.F12
        mdlShopPortalViewer__FunctietoetsIngedrukt(UcFunctieToetsen.FunctionButton.FunctionKeys.F12, Nothing)
    End Select
  End Sub


  Private Sub WebBrowserMain_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowserMain.Navigating
    If e.Url?.ToString.ToLower.Contains("http://bestel/") Then
      e.Cancel = True
      Verwerk(False)
    End If
  End Sub

  Private Function SelecteerLevermethode() As Levermethode
    Dim result As Levermethode = Nothing
    ' Three fixed choices: pickup, delivery today and delivery tomorrow, with both dates at
    ' midnight on the local clock.
    Dim levermethodes As New List(Of EasyCore.Types.Levermethode) From
      {New EasyCore.Types.Levermethode() With {.Afhalen = True}, New EasyCore.Types.Levermethode() With {.LeverdatumTijd = Now.Date}, New EasyCore.Types.Levermethode() With {.LeverdatumTijd = Now.Date.AddDays(1)}}

    If levermethodes IsNot Nothing AndAlso levermethodes.Count > 0 Then
      Using keuzeScherm As New EasyCore.WinForms.FrmKeuzeScherm("Levermethode", "Kies de gewenste levermethode en/of tijd.", True, True, True, False)
        ' Item ids follow list order, so pickup is 0, today is 1 and tomorrow is 2.
        Dim itemId = 0
        For Each levermethode In levermethodes
          keuzeScherm.AddItem(itemId, levermethode.DisplayText, levermethode)
          itemId += 1
        Next
        If (keuzeScherm.ShowDialog(Me, -1, False) = Windows.Forms.DialogResult.OK) Then
          ' The selected item's attached object is the Levermethode itself. Any dialog result
          ' other than OK leaves result as Nothing, which makes Verwerk return early.
          result = keuzeScherm.GetResultaat.[Object]
        End If
      End Using
    End If
    Return result
  End Function
#End Region
#End Region
End Class
