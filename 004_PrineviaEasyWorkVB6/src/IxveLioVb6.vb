' Wraps an IxveLio module for COM callers in two separate flows. ShowDialog first loads the
' MainControl with provider data and shows it modally. After that, GetCartItemsCount and
' GetArtikel let the caller read its cart one item at a time through ByRef fields. The Bestellijst
' methods build an order on a separate Bestellen object and submit it. Failures are shown to the
' user in message boxes, and the caller only gets a Boolean or -1.
Imports Prinevia.EasyCore.WinForms

''' <summary>
''' Dit is een <typeparamref name="ComClass"/> om EW-Heuts te kunnen gebruiken in de omgevingen waar tot nu toe ook EW-Data werd gebruikt.
''' </summary>
<ComClass()>
Public Class IxveLioVb6

  ''' <summary>
  ''' Created in the constructor and shared by ShowDialog and the cart readers, so the cart read
  ''' afterwards is the one filled in the dialog.
  ''' </summary>
  Private fIxveLio As IxveLio.MainControl
  ''' <summary>
  ''' Stays Nothing until BestellijstSetup or BestellijstAdd creates it; the other two Bestellijst
  ''' methods check for this.
  ''' </summary>
  Private fBestellen As IxveLio.Bestellen
  Private fResult As Integer

#Region "EasyPDF"

  Public Sub New()
    fIxveLio = New IxveLio.MainControl
  End Sub


#End Region


  ''' <summary>
  ''' Initialiseert de module met de provider gegevens en toont deze als dialoog.
  ''' </summary>
  ''' <param name="url">De <typeparamref name="URL"/> van de provider</param>
  ''' <param name="apiKey">De <typeparamref name="APIKey"/> van de provider</param>
  ''' <param name="username">De gebruikersnaam</param>
  ''' <param name="password">Het paswoord</param>
  ''' <param name="kenteken">Het kenteken</param>
  ''' <returns>Boolean. True als de dialoog met OK werd gesloten.</returns>
  Public Function ShowDialog(url As String, apiKey As String, username As String, password As String, kenteken As String) As Boolean
    Dim result As Boolean = False
    Dim initResult As IxveLio.Result = fIxveLio.InitializeData(apiKey, url, username, password, kenteken)
    If Not initResult.IsOK Then
      ' IsOK is False in this branch, so the function returns False and the dialog is never shown.
      result = initResult.IsOK
      EcMsgBox.Show(initResult.ErrorMessage, MsgBoxStyle.Critical, "Webservice fout...", Nothing, False)
    Else
      ' Returns True only when the module dialog closes with OK. The dialog is centred and
      ' parented to the global parent form.
      result = FrmShowUcFunctionKeys.ShowModuleDialog(fIxveLio, FormBorderStyle.Sizable, True, FormStartPosition.CenterScreen, False, GlobalFunctions.GetGlobalParentForm(), True) = DialogResult.OK
    End If
    Return result
  End Function

  Public Function GetCartItemsCount() As Integer
    Return fIxveLio.Winkelwagen.Count
  End Function

  Public Function GetArtikel(index As Integer, ByRef artikelnr As String, ByRef artikelgroep As String, ByRef internArtikelnr As String, ByRef omschrijving As String, ByRef nettoprijs As Double, ByRef brutoprijs As Double, ByRef aantal As Double) As Boolean
    ' Valid indices run from 0 to Count - 1; with 3 items, index 3 returns False. Out-of-range
    ' calls leave the ByRef arguments untouched.
    If index < 0 Then Return False
    If index >= fIxveLio.Winkelwagen.Count Then Return False
    Dim item As IxveLio.Artikel = fIxveLio.Winkelwagen(index)

    artikelnr = item.Artikelnr
    artikelgroep = item.Artikelgroep
    internArtikelnr = item.InternArtikelnr
    omschrijving = item.Omschrijving
    nettoprijs = item.NettoPrijs
    brutoprijs = item.BrutoPrijs
    aantal = item.BestelAantal

    Return True
  End Function

  Public Sub BestellijstClear()
    If fBestellen IsNot Nothing Then fBestellen.BestellijstClear()
  End Sub

  Public Sub BestellijstSetup(url As String, apiKey As String, username As String, password As String)
    ' Lazy creation lets setup run before or after the first add without losing items.
    If fBestellen Is Nothing Then fBestellen = New IxveLio.Bestellen
    ' An empty url or key keeps the previous value, but username and password are overwritten even
    ' when empty.
    If Not String.IsNullOrEmpty(url) Then fBestellen.URL = url
    If Not String.IsNullOrEmpty(apiKey) Then fBestellen.APIKey = apiKey
    fBestellen.Username = username
    fBestellen.Password = password
  End Sub

  Public Sub BestellijstAdd(ByRef artikelnr As String, ByRef artikelgroep As String, ByRef artikelID As String, ByRef internArtikelnr As String, ByRef omschrijving As String, ByRef nettoprijs As Double, ByRef brutoprijs As Double, ByRef aantal As Double)
    ' Adding before setup creates a Bestellen without URL or credentials.
    If fBestellen Is Nothing Then fBestellen = New IxveLio.Bestellen
    Dim newItem As New IxveLio.Artikel
    newItem.Artikelnr = artikelnr
    newItem.Artikelgroep = artikelgroep
    newItem.ArtikelID = artikelID
    ' A Nothing internal number becomes an empty string; the other strings are passed on as given.
    newItem.InternArtikelnr = If(internArtikelnr, String.Empty)
    newItem.Omschrijving = omschrijving
    newItem.NettoPrijs = nettoprijs
    newItem.BrutoPrijs = brutoprijs
    newItem.BestelAantal = aantal
    fBestellen.BestellijstAdd(newItem)
  End Sub

  Public Function BestellijstBestellen(referentie As String, opmerking As String, bezorgen As Integer, levertijd As String, compleetLeveren As Boolean) As Integer
    ' -1 is returned when there is no order list or the order fails.
    Dim result As Integer = -1
    If fBestellen IsNot Nothing Then
      fBestellen.Referentie = referentie
      fBestellen.Opmerking = opmerking
      ' The integer is parsed as a numeric string, so a number that matches no defined LeverModi
      ' member still becomes that numeric value.
      fBestellen.LeverModus = [Enum].Parse(GetType(IxveLio.Bestellen.LeverModi), bezorgen)
      fBestellen.CompleetLeveren = compleetLeveren
      Dim deadline As Date = Date.MinValue
      ' Only exactly two day digits, two month digits and four year digits parse. Any other text,
      ' including empty, sets Levertijd to Date.MinValue.
      If Date.TryParseExact(levertijd, "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, deadline) Then
        fBestellen.Levertijd = deadline.Date
      Else
        fBestellen.Levertijd = Date.MinValue
      End If
      ' StepValueMax 0 gives an indicator without steps, shown only while the blocking order call
      ' runs.
      Dim ewVI As New EasyCore.WinForms.EcVoortgangsIndicator With {
            .AutoDisableBaseControl = False,
            .Text = "Bezig met bestellen. Dit kan enige tijd duren.",
            .StepValueMax = 0
        }
      ewVI.Show()
      Dim res As IxveLio.Result = fBestellen.BestellijstBestellen()
      ewVI.Hide()
      If Not res.IsOK Then
        EasyCore.WinForms.EcMsgBox.Show(res.ErrorCode & " - " & res.ErrorMessage, MsgBoxStyle.Critical, "Webshop bestel fout...", Nothing, False)
      Else
        ' On success the order number from the Bestellen object becomes the return value.
        result = fBestellen.Ordernr
      End If
    Else
      ' Reached when neither BestellijstSetup nor BestellijstAdd was called.
      EasyCore.WinForms.EcMsgBox.Show("De webshopkoppeling heeft geen artikelen_gevonden om te bestellen.", MsgBoxStyle.Critical, "Webshop bestel fout...", Nothing, False)
    End If
    Return result
  End Function

End Class
