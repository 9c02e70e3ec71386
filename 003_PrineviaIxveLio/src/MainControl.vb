' Lets the user pick a vehicle, then a product group, then articles, and collect the chosen
' articles in the Winkelwagen list, which the caller reads after F12 (OK) or F4 (Cancel) closes
' the control. InitializeData must run first: it creates fCatalogFactory, which every fetch uses,
' and then searches by the Kenteken value. One match goes straight to the product groups, several
' matches are listed in their own column, and no result starts a manual choice of manufacturer,
' then model, then type. Choosing a type calls AutoSelectie, which builds the group columns;
' choosing a group loads articles through GetArtikelen. GetArtikelen hands the articles to a
' background worker that downloads their images, with delayedFetchlist holding a list until the
' worker is free.
Imports System.ComponentModel
Imports Prinevia.Catalog
Imports Prinevia.Common
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Public Class MainControl
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

    ''' <summary>
    ''' Category columns for the current car type, filled by AutoSelectie and passed on to
    ''' DrawGroepen.
    ''' </summary>
    Private fGroepen As List(Of ColomData)

    ''' <summary>
    ''' Cart rows bound to gcWinkelwagen in the constructor; each row is a clone of a grid article,
    ''' kept unique by InternArtikelnr.
    ''' </summary>
    Private WithEvents fWinkelwagen As New BindingList(Of Artikel)

    ''' <summary>
    ''' Sum of BestelAantal over all cart rows, recomputed by UpdateWinkelwagenIcon; it sets the
    ''' cart caption and whether F12 is enabled. Example: rows with 2 and 3 give 5 and the caption
    ''' "Winkelwagen (5)".
    ''' </summary>
    Private fWinkelwagenItemCount As Decimal = 0
    ''' <summary>
    ''' Created in InitializeData; every Get method uses it, so none of them may run before
    ''' InitializeData.
    ''' </summary>
    Private fCatalogFactory As CatalogFactory
    Private fKenteken As String = ""

    ''' <summary>
    ''' Set when a manufacturer row is chosen; its ManufacturerId is used both for the models and
    ''' for the types.
    ''' </summary>
    Private fSelectedCarManufacturer As CarManufacturerModel = Nothing
    Private fSelectedCarModel As CarModelModel = Nothing
    ''' <summary>
    ''' Car type whose TypeId is passed to GetArtikelen when a group is chosen; set by AutoSelectie
    ''' and by sccAutotypes_ItemSelected.
    ''' </summary>
    Private fSelectedCarType As CarTypeCompleteModel = Nothing

    ''' <summary>
    ''' Downloads article images off the UI thread; it supports cancellation so that a new article
    ''' list can stop a run for an older one.
    ''' </summary>
    Private WithEvents fImageCacher As New BackgroundWorker With {.WorkerSupportsCancellation = True, .WorkerReportsProgress = True}

    ''' <summary>
    ''' Shown only around each blocking catalog call; MainControl_VisibleChanged attaches it to this
    ''' control only while the control is visible.
    ''' </summary>
    Private fProgressBar As New EasyCore.WinForms.EcVoortgangsIndicator(Me, True)

    ''' <summary>
    ''' Article list waiting for the worker to finish its current run; only the newest is kept, so a
    ''' second list parked before completion replaces the first.
    ''' </summary>
    Private delayedFetchlist As BindingList(Of Artikel) = Nothing

    ''' <summary>
    ''' Carries an article and its downloaded bitmap from DoWork to ProgressChanged, so the
    ''' Afbeelding property is set on the UI thread and not on the worker thread.
    ''' </summary>
    Private Class ImageCacherUserstate
        Public Property Artikel As Artikel
        Public Property Image As System.Drawing.Bitmap
    End Class

    ''' <summary>
    ''' Setting a different value redraws the plate image at the width of pbKenteken; assigning the
    ''' same value again skips the redraw.
    ''' </summary>
    Public Property Kenteken As String
        '''<summary>Voorwaarde: 8 tekens</summary>
        Get
            Return fKenteken
        End Get
        Set(value As String)
            If fKenteken <> value Then
                fKenteken = value
                pbKenteken.Image = KentekenFunctions.KentekenImage(KentekenPlaatProperties.KentekenSoort.Auto, fKenteken, 0, pbKenteken.Width)
            End If
        End Set
    End Property

#Region "Settings"

    ''' <summary>
    ''' Default url tijdens testfase.
    ''' </summary>
    Public Property URL As String = "http://api.catalog.example/api"
    ''' <summary>
    ''' InitializeData replaces URL and APIKey only with non-empty arguments; otherwise these
    ''' defaults remain.
    ''' </summary>
    Public Property APIKey As String = "YOUR_API_KEY"

    ''' <summary>
    ''' De username gebruikt bij de backoffice van de catalogus.
    ''' De username wordt gebruikt bij het authentiseren van een gebruiker.
    ''' </summary>
    Public Property Username As String = ""

    ''' <summary>
    ''' De password gebruikt bij de backoffice van de catalogus.
    ''' De password wordt gebruikt bij het authentiseren van een gebruiker.
    ''' </summary>
    Public Property Password As String = ""

#End Region 'Settings

    ''' <summary>
    ''' Returns the live cart list itself, so callers see and can change the rows the grid shows.
    ''' </summary>
    Public ReadOnly Property Winkelwagen() As BindingList(Of Artikel)
        Get
            Return fWinkelwagen
        End Get
    End Property

    ''' <summary>
    ''' Returns the control to its start state: vehicle tab visible, article and group tabs hidden,
    ''' all vehicle columns and the article grid unbound, and the cart emptied.
    ''' </summary>
    Public Sub ClearData()
        lblAutotype.Text = ""
        lblGroepskeuze.Text = ""
        bvtiArtikelen.Visible = False
        bvtiGroepen.Visible = False
        bvtiVoertuig.Visible = True

        gcArtikelen.DataSource = Nothing
        sccAutomerken.Data = Nothing
        sccAutomodellen.Data = Nothing
        sccAutotypes.Data = Nothing
        sccAutotypesCompleet.Data = Nothing
        fWinkelwagen.Clear()
    End Sub

    ''' <summary>
    ''' Returns one column per main category; a row is added only for a subcategory that contains
    ''' products, with its CategoryId as row data. A main category without such subcategories still
    ''' yields a column with no rows, which DrawGroepen skips. A null result gives an empty list.
    ''' </summary>
    Private Function GetGroepen(ByVal carTypeID As String) As List(Of ColomData)
        Dim colommen As New List(Of ColomData)

        fProgressBar.Text = "Artikelgroepen ophalen..."
        fProgressBar.Show()
        Dim hoofdGroepen As List(Of MainCategoryModel) = fCatalogFactory.GetCategoriesByCar(carTypeID)
        fProgressBar.Hide()

        If Not hoofdGroepen Is Nothing Then

            For Each hoofdGroep As MainCategoryModel In hoofdGroepen

                Dim colom As New ColomData
                colom.Omschrijving = hoofdGroep.Description

                For Each subGroep As CategoryModel In hoofdGroep.Categories
                    If subGroep.ContainsProducts Then
                        colom.Regels.Add(New ColomRegelData With {.Omschrijving = subGroep.Description, .Data = subGroep.CategoryId})
                    End If
                Next
                colommen.Add(colom)
            Next
        End If

        Return colommen
    End Function

    ''' <summary>
    ''' Returns one "Merken" column sorted by Description; each row holds the whole manufacturer
    ''' model so the selection handler can read ManufacturerId. A null result leaves the column
    ''' without rows, which DrawAutomerken treats as no data.
    ''' </summary>
    Private Function GetAutomerken() As ColomData

        Dim colom As New ColomData
        colom.Omschrijving = "Merken"

        fProgressBar.Text = "Automerken ophalen..."
        fProgressBar.Show()
        Dim carManufacturers As List(Of CarManufacturerModel) = fCatalogFactory.GetCarManufacturers
        fProgressBar.Hide()

        If Not carManufacturers Is Nothing Then

            carManufacturers = carManufacturers.OrderBy(Function(x) x.Description).ToList

            For Each carManufacturer As CarManufacturerModel In carManufacturers
                colom.Regels.Add(New ColomRegelData With {.Omschrijving = carManufacturer.Description, .Data = carManufacturer})
            Next
        End If

        Return colom
    End Function

    ''' <summary>
    ''' Same pattern as GetAutomerken for the models of one manufacturer, with the model object as
    ''' row data so ModelId is available later.
    ''' </summary>
    Private Function GetAutomodellen(ByVal manufacturerID As String) As ColomData

        Dim colom As New ColomData
        colom.Omschrijving = "Modellen"

        fProgressBar.Text = "Automodellen ophalen..."
        fProgressBar.Show()
        Dim carModels As List(Of CarModelModel) = fCatalogFactory.GetCarModels(manufacturerID)
        fProgressBar.Hide()

        If Not carModels Is Nothing Then

            carModels = carModels.OrderBy(Function(x) x.Description).ToList

            For Each carModel As CarModelModel In carModels
                colom.Regels.Add(New ColomRegelData With {.Omschrijving = carModel.Description, .Data = carModel})
            Next
        End If

        Return colom
    End Function

    ''' <summary>
    ''' Needs both the manufacturer and the model id; rows are sorted by Description and carry the
    ''' type model, from which sccAutotypes_ItemSelected takes TypeId.
    ''' </summary>
    Private Function GetAutotypes(ByVal manufacturerID As String, ByVal modelID As String) As ColomData

        Dim colom As New ColomData
        colom.Omschrijving = "Types"

        fProgressBar.Text = "Autotypes ophalen..."
        fProgressBar.Show()
        Dim carTypes As List(Of CarTypeModel) = fCatalogFactory.GetCarTypes(manufacturerID, modelID)
        fProgressBar.Hide()

        If Not carTypes Is Nothing Then

            carTypes = carTypes.OrderBy(Function(x) x.Description).ToList

            For Each carType As CarTypeModel In carTypes
                colom.Regels.Add(New ColomRegelData With {.Omschrijving = carType.Description, .Data = carType})
            Next
        End If

        Return colom
    End Function

    ''' <summary>
    ''' Builds the same category columns as GetGroepen, without showing the progress indicator.
    ''' </summary>
    Private Function GetAutos(ByVal carTypeID As String) As List(Of ColomData)

        Dim colommen As New List(Of ColomData)

        Dim hoofdGroepen As List(Of MainCategoryModel) = fCatalogFactory.GetCategoriesByCar(carTypeID)

        If Not hoofdGroepen Is Nothing Then

            For Each hoofdGroep As MainCategoryModel In hoofdGroepen

                Dim colom As New ColomData
                colom.Omschrijving = hoofdGroep.Description

                For Each subGroep As CategoryModel In hoofdGroep.Categories
                    If subGroep.ContainsProducts Then
                        colom.Regels.Add(New ColomRegelData With {.Omschrijving = subGroep.Description, .Data = subGroep.CategoryId})
                    End If
                Next
                colommen.Add(colom)
            Next
        End If

        Return colommen
    End Function

    Private Sub DrawGroepen(ByVal groepen As List(Of ColomData))

        ' Layout is suspended so that removing and adding columns triggers a single relayout at
        ' ResumeLayout.
        bvccGroepen.SuspendLayout()

        ' Handlers are removed before Controls.Clear, which does not dispose the removed columns,
        ' so they are disposed afterwards. Otherwise a discarded column could still raise ItemSelected.
        Dim oudeKolommen As New List(Of Control)
        For Each column As SelectionControlColumn In bvccGroepen.Controls
            If TypeOf column Is SelectionControlColumn Then
                RemoveHandler column.ItemSelected, AddressOf SelectionControlColumn_ItemSelected
            End If
            oudeKolommen.Add(column)
        Next
        bvccGroepen.Controls.Clear()
        For Each oudeKolom As Control In oudeKolommen
            oudeKolom.Dispose()
        Next

        ' Columns are added from last to first because, with Dock Left, the control added last is
        ' placed leftmost; groepen(0) therefore ends up at the left.
        For i As Int32 = groepen.Count - 1 To 0 Step -1

            ' Groups without rows get no column at all.
            If groepen(i).Regels.Count > 0 Then

                Dim selectionColumn As New SelectionControlColumn
                ' Each new column gets the handler that the clearing step above removes again on
                ' the next redraw.
                AddHandler selectionColumn.ItemSelected, AddressOf SelectionControlColumn_ItemSelected

                selectionColumn.Data = groepen(i)
                selectionColumn.Padding = New Padding(2)
                selectionColumn.Dock = DockStyle.Left
                bvccGroepen.Controls.Add(selectionColumn)

            End If
        Next

        bvccGroepen.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Clears the models, types and plate-match columns and hides the group tab, so no choice from
    ''' an earlier manufacturer stays on screen.
    ''' </summary>
    Private Sub DrawAutomerken(ByVal colommen As ColomData)

        bvccVoertuigen.SuspendLayout()

        sccAutomodellen.Data = Nothing
        sccAutotypes.Data = Nothing
        sccAutotypesCompleet.Data = Nothing
        bvtiGroepen.Visible = False

        ' With rows the column is shown with highlighting; with none its Data is cleared.
        If colommen.Regels.Count > 0 Then

            sccAutomerken.HighliteSelection = True
            sccAutomerken.HideWithoutdata = True
            sccAutomerken.Data = colommen

        Else
            sccAutomerken.Data = Nothing
        End If

        bvccVoertuigen.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Clears only the columns to its right (types and plate matches); the manufacturer column and
    ''' its highlight stay.
    ''' </summary>
    Private Sub DrawAutomodellen(ByVal colommen As ColomData)

        bvccVoertuigen.SuspendLayout()

        sccAutotypes.Data = Nothing
        sccAutotypesCompleet.Data = Nothing
        bvtiGroepen.Visible = False

        If colommen.Regels.Count > 0 Then

            sccAutomodellen.HighliteSelection = True
            sccAutomodellen.HideWithoutdata = True
            sccAutomodellen.Data = colommen

        Else
            sccAutomodellen.Data = Nothing
        End If

        bvccVoertuigen.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Keeps manufacturers and models and clears only the plate-match column and the group tab.
    ''' </summary>
    Private Sub DrawAutoTypes(ByVal colommen As ColomData)

        bvccVoertuigen.SuspendLayout()

        sccAutotypesCompleet.Data = Nothing
        bvtiGroepen.Visible = False

        If colommen.Regels.Count > 0 Then

            sccAutotypes.HighliteSelection = True
            sccAutotypes.HideWithoutdata = True
            sccAutotypes.Data = colommen

        Else
            sccAutotypes.Data = Nothing
        End If

        bvccVoertuigen.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Used for a list of plate matches: all three manual columns are cleared so the match list is
    ''' the only choice shown.
    ''' </summary>
    Private Sub DrawAutoTypesCompleet(ByVal colommen As ColomData)

        bvccVoertuigen.SuspendLayout()

        sccAutomerken.Data = Nothing
        sccAutomodellen.Data = Nothing
        sccAutotypes.Data = Nothing
        bvtiGroepen.Visible = False

        If colommen.Regels.Count > 0 Then

            sccAutotypesCompleet.HighliteSelection = True
            sccAutotypesCompleet.HideWithoutdata = True
            sccAutotypesCompleet.Data = colommen

        Else
            sccAutotypesCompleet.Data = Nothing
        End If

        bvccVoertuigen.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Geeft een lijst met Artikel op basis van het autotype en de geselecteerde artikelgroep.
    ''' </summary>
    ''' <returns>Geeft een lijst met artikelen.</returns>
    Private Function GetArtikelen(ByVal autotype As String, ByVal productgroep As String) As BindingList(Of Artikel)

        Dim artikelen As New BindingList(Of Artikel)

        ' The CancellationPending check keeps CancelAsync from being requested twice for the same
        ' run.
        If fImageCacher.IsBusy AndAlso
            Not fImageCacher.CancellationPending Then
            fImageCacher.CancelAsync()
        End If

        fProgressBar.Text = "Artikelgegevens ophalen..."
        fProgressBar.Show()
        Dim products As List(Of ProductModel) = fCatalogFactory.GetProducts(autotype, productgroep)
        fProgressBar.Hide()

        If Not products Is Nothing Then

            For Each product As ProductModel In products

                Dim art As New Artikel

                art.Aanvullendeinformatie = PropertiesToString(product.Properties)
                art.Artikelnr = product.ProductNr
                ' VB passes the two properties ByRef as copy-in/copy-out, so the values
                ' SplitPricing sets are written back to art after the call.
                SplitPricing(product.PriceInfo, art.BrutoPrijs, art.NettoPrijs)
                art.Fabrikant = product.Manufacturer
                art.InternArtikelnr = product.InternalProductNr
                art.Omschrijving = product.Description
                art.Voorraad = product.AvailabilityInfo.TotalStock

                ' Only the first image URL is kept; articles without one are skipped by the
                ' worker.
                If Not product.Images Is Nothing AndAlso product.Images.Count > 0 Then
                    art.AfbeeldingURL = product.Images.First.ImageUrl
                End If

                artikelen.Add(art)
            Next

            ' An idle worker starts at once; a worker still ending a cancelled run gets the list
            ' parked in delayedFetchlist, which RunWorkerCompleted starts.
            If Not fImageCacher.IsBusy AndAlso Not fImageCacher.CancellationPending Then
                fImageCacher.RunWorkerAsync(artikelen)
            Else
                delayedFetchlist = artikelen
            End If

        End If

        Return artikelen

    End Function

    ''' <summary>
    ''' Joins the properties as "ShortDescription Value Unit", one per line with CrLf between them
    ''' and none at the end. Example: two properties give "Length 5 mm" &amp; vbCrLf &amp; "Weight 2
    ''' kg". A null list gives an empty string.
    ''' </summary>
    Private Function PropertiesToString(ByVal properties As List(Of ProductPropertyModel)) As String

        Dim txt As String = ""
        If Not properties Is Nothing Then

            For Each prop As ProductPropertyModel In properties
                If Not String.IsNullOrEmpty(txt) Then
                    txt &= vbCrLf
                End If
                txt &= prop.ShortDescription & " " & prop.Value.ToString & " " & prop.Unit
            Next
        End If

        Return txt
    End Function

    ''' <summary>
    ''' Takes both prices from the first price entry only; a null or empty list leaves both at 0.
    ''' </summary>
    Private Sub SplitPricing(ByVal priceInfo As List(Of PriceInfoModel), ByRef bruto As Decimal, ByRef netto As Decimal)

        bruto = 0
        netto = 0

        If Not priceInfo Is Nothing AndAlso
           priceInfo.Count > 0 Then
            bruto = priceInfo.First.GrossPrice
            netto = priceInfo.First.NettoPrice
        End If
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Cancel is the default result, so closing without F12 reports Cancel.
        DialogResult = DialogResult.Cancel
        ClearData()
        ' The grid is bound to the same list the Winkelwagen property returns, so grid edits and
        ' caller reads share the rows.
        gcWinkelwagen.DataSource = fWinkelwagen

        ' Stel de voortgangsscherm in.
        fProgressBar.AutoDisableBaseControl = True
        fProgressBar.StepValue = 0            ' Onderbreek de balksgewijze voortgang.
        fProgressBar.StepValueMax = 0         ' Onderbreek de balksgewijze voortgang.
    End Sub

    ''' <summary>
    ''' Username and Password are always overwritten, even with empty values, while apiKey and url
    ''' only replace the current values when non-empty. On success the returned Result is left as
    ''' created; on a factory error it carries that error's code and message and no vehicle search
    ''' is done.
    ''' </summary>
    Public Function InitializeData(ByVal apiKey As String, ByVal url As String, ByVal username As String, ByVal password As String, ByVal kenteken As String) As Result
        Dim res As New Result

        If Not String.IsNullOrEmpty(apiKey) Then Me.APIKey = apiKey
        If Not String.IsNullOrEmpty(url) Then Me.URL = url
        Me.Username = username
        Me.Password = password

        ' Setting Kenteken here also redraws the plate image before the search uses the value.
        Me.Kenteken = kenteken
        fCatalogFactory = New CatalogFactory(New SettingsGhsCatalog() With {.ApiUrl = Me.URL, .ApiKey = Me.APIKey, .Username = Me.Username, .Password = Me.Password})

        ' No error or connected
        If fCatalogFactory.Error Is Nothing OrElse
           fCatalogFactory.Error.ErrorCode = ErrorKind.None Then
            GetAutoSelectie(Me.Kenteken)

        Else
            res.ErrorCode = fCatalogFactory.Error.ErrorCode
            res.ErrorMessage = fCatalogFactory.Error.ErrorMessage
        End If

        Return res

    End Function

    ''' <summary>
    ''' Returns True whenever the lookup gives a list, whatever its length; only a null result falls
    ''' back to the manufacturer column.
    ''' </summary>
    Private Function GetAutoSelectie(ByVal zoekKenteken As String) As Boolean

        Dim retval As Boolean = False

        fProgressBar.Text = "Autogegevens ophalen..."
        fProgressBar.Show()
        Dim data As List(Of CarTypeCompleteModel) = fCatalogFactory.GetCarsByLicenseplate(zoekKenteken)
        fProgressBar.Hide()

        If Not data Is Nothing Then

            retval = True

            ' A single match needs no choice: the vehicle tab is hidden and the groups for that
            ' car are shown directly.
            If data.Count = 1 Then

                bvtiVoertuig.Visible = False
                AutoSelectie(data.Item(0))

            Else

                Dim colommen As New ColomData
                colommen.Omschrijving = "Voertuigen"

                ' Each row holds the complete car model, which sccAutotypesCompleet_ItemSelected
                ' passes straight to AutoSelectie.
                For Each car In data
                    colommen.Regels.Add(New ColomRegelData With {.Omschrijving = car.Description, .Data = car})
                Next

                BackstageViewControl1.SelectedTab = bvtiVoertuig
                DrawAutoTypesCompleet(colommen)
            End If

        Else
            ' Without a lookup result the user chooses manually, starting with all manufacturers.
            BackstageViewControl1.SelectedTab = bvtiVoertuig
            DrawAutomerken(GetAutomerken)

        End If

        Return retval

    End Function

    Private Sub ModelSelectie(ByVal car As CarTypeModel)

    End Sub

    ''' <summary>
    ''' Stores the car type for later article lookups, then loads and draws its groups. Selecting
    ''' the group tab also makes it visible through BackstageViewControl1_SelectedTabChanged.
    ''' </summary>
    Private Sub AutoSelectie(ByVal car As CarTypeCompleteModel)

        fSelectedCarType = car

        lblAutotype.Text = car.Description
        fGroepen = GetGroepen(car.TypeId)

        DrawGroepen(fGroepen)

        BackstageViewControl1.SelectedTab = bvtiGroepen

    End Sub

    ''' <summary>
    ''' Attached to every group column in DrawGroepen; the row's Data is the CategoryId from
    ''' GetGroepen, and the label reads "main group, subgroup".
    ''' </summary>
    Private Sub SelectionControlColumn_ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData)

        Dim artikelen As BindingList(Of Artikel) = GetArtikelen(fSelectedCarType.TypeId, groepData.Data)

        lblGroepskeuze.Text = sender.Data.Omschrijving & ", " & groepData.Omschrijving

        gcArtikelen.DataSource = artikelen

        BackstageViewControl1.SelectedTab = bvtiArtikelen

    End Sub

    ''' <summary>
    ''' Adds the focused article only when its order quantity is above zero.
    ''' </summary>
    Private Sub ribeAddButton_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeAddButton.ButtonClick

        Dim rowHandle As Integer = gvArtikelen.FocusedRowHandle

        If rowHandle >= 0 Then

            Dim art As Artikel = gvArtikelen.GetRow(rowHandle)
            If Not art Is Nothing AndAlso
               art.BestelAantal > 0 Then
                AddArtikelToWinkelwagen(art)
                ' The cart received a clone or had its own quantity raised, so resetting the grid
                ' row to 1 leaves the cart unchanged.
                art.BestelAantal = 1
            End If

        End If

    End Sub

    Private Sub ribeRemoveArtikel_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ribeRemoveArtikel.ButtonClick

        Dim rowHandle As Integer = gvWinkelwagen.FocusedRowHandle

        If rowHandle >= 0 Then

            Dim art As Artikel = gvWinkelwagen.GetRow(rowHandle)
            ' Cart rows with a quantity of zero or less are not removed here; the confirmation is
            ' asked only after the other checks pass.
            If Not art Is Nothing AndAlso
               art.BestelAantal > 0 AndAlso
               EcMsgBox.Show("Weet u zeker dat u artikel " & art.Artikelnr & " wilt verwijderen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "", Nothing, False) = MsgBoxResult.Yes Then
                DeleteFromWinkelwagen(art)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rows are matched on InternArtikelnr. Example: the cart holds an article with quantity 2 and
    ''' the same article is added with 3, so that row becomes 5 and no new row appears. A new
    ''' article is added as a clone so that later changes to the grid row do not reach the cart.
    ''' </summary>
    Private Sub AddArtikelToWinkelwagen(art As Artikel)
        Dim existingArtikel As Artikel = fWinkelwagen.ToList.Find(Function(x) x.InternArtikelnr = art.InternArtikelnr)
        If existingArtikel IsNot Nothing Then
            existingArtikel.BestelAantal += art.BestelAantal
        Else
            fWinkelwagen.Add(art.Clone)
        End If

        ' The grid is redrawn so a quantity raised on an existing row shows.
        gvWinkelwagen.RefreshData()

        UpdateWinkelwagenIcon()
    End Sub

    Private Sub DeleteFromWinkelwagen(art As Artikel)

        ' The article comes from the cart grid itself, so the same instance is removed.
        fWinkelwagen.Remove(art)
        gvWinkelwagen.RefreshData()

        UpdateWinkelwagenIcon()

    End Sub

    ''' <summary>
    ''' Recomputes the total from the rows instead of adjusting a running count, so quantities
    ''' edited in the cart grid are included. The function keys are reapplied last so F12 follows
    ''' the new total.
    ''' </summary>
    Private Sub UpdateWinkelwagenIcon()

        fWinkelwagenItemCount = 0

        For Each art As Artikel In fWinkelwagen
            fWinkelwagenItemCount += art.BestelAantal
        Next

        If fWinkelwagenItemCount > 0 Then
            bvtiWinkelwagen.Glyph = My.Resources.shopping_cart_32x32
            bvtiWinkelwagen.Caption = "Winkelwagen (" & fWinkelwagenItemCount.ToString("0") & ")"
        Else
            bvtiWinkelwagen.Glyph = My.Resources.shopping_cart_empty_32x32
            bvtiWinkelwagen.Caption = "Winkelwagen"
        End If

        MainControl__SetFunctietoetsenVoorControl(Me)

    End Sub

    ''' <summary>
    ''' A value of zero or less asks whether to remove the row; answering No keeps the row with the
    ''' entered value.
    ''' </summary>
    Private Sub riseWinkelwagenAantal_Validating(sender As Object, e As CancelEventArgs) Handles riseWinkelwagenAantal.Validating

        Dim editor As DevExpress.XtraEditors.BaseEdit = gvWinkelwagen.ActiveEditor
        Dim rowHandle As Integer = gvWinkelwagen.FocusedRowHandle

        If Not editor Is Nothing AndAlso
           Not editor.EditValue Is Nothing AndAlso
           TypeOf editor.EditValue Is Decimal AndAlso
           CDec(editor.EditValue) <= 0 AndAlso
           rowHandle >= 0 Then

            Dim art As Artikel = gvWinkelwagen.GetRow(rowHandle)
            If Not art Is Nothing AndAlso
               EcMsgBox.Show("Weet u zeker dat u artikel " & art.Artikelnr & " wilt verwijderen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "", Nothing, False) = MsgBoxResult.Yes Then
                DeleteFromWinkelwagen(art)
            End If

        End If

        ' The count is refreshed after the grid has posted the edited quantity.
        BeginInvoke(New MethodInvoker(AddressOf UpdateWinkelwagenIcon))
    End Sub

    ''' <summary>
    ''' F4 closes with Cancel and F12 with OK; the caller reads the Winkelwagen contents after OK.
    ''' </summary>
    Private Sub MainControl__FunctietoetsIngedrukt(functietoets As EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef ctrl As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4
                DialogResult = Windows.Forms.DialogResult.Cancel
                Close(False)
            Case EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F12
                DialogResult = Windows.Forms.DialogResult.OK
                Close(False)
        End Select
    End Sub

    ''' <summary>
    ''' F4 is always enabled; F12 ("Overnemen") is enabled only while the cart holds a positive
    ''' total quantity.
    ''' </summary>
    Private Sub MainControl__SetFunctietoetsenVoorControl(ctrl As Control) Handles Me._SetFunctietoetsenVoorControl

        _SetFunctietoets(EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "", True, False, ctrl)

        If fWinkelwagenItemCount > 0 Then
            _SetFunctietoets(EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F12, "Overnemen", True, False, ctrl)
        Else
            _SetFunctietoets(EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F12, "Overnemen", False, False, ctrl)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and checks for cancellation before each article, so a cancelled
    ''' run stops before its next download. Each result is passed through ReportProgress; the
    ''' percentage 0 is not read by ProgressChanged.
    ''' </summary>
    Private Sub fImageCacher_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles fImageCacher.DoWork

        If Not e.Argument Is Nothing AndAlso
           TypeOf e.Argument Is BindingList(Of Artikel) Then

            Dim artikelen As BindingList(Of Artikel) = DirectCast(e.Argument, BindingList(Of Artikel))

            For Each art As Artikel In artikelen

                If fImageCacher.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                If Not String.IsNullOrEmpty(art.AfbeeldingURL) Then
                    Dim userState As New ImageCacherUserstate With {.Artikel = art,
                                                                    .Image = ImageFunctions.GetImageUrlAsBitmap(art.AfbeeldingURL, 1000, Nothing)}
                    fImageCacher.ReportProgress(0, userState)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so setting the article image here is what updates the bound grid row.
    ''' </summary>
    Private Sub fImageCacher_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles fImageCacher.ProgressChanged

        If Not e.UserState Is Nothing AndAlso
           TypeOf e.UserState Is ImageCacherUserstate Then

            DirectCast(e.UserState, ImageCacherUserstate).Artikel.Afbeelding = DirectCast(e.UserState, ImageCacherUserstate).Image
        End If

    End Sub

    ''' <summary>
    ''' Clicking the image cell opens the picture in a dialog instead of an editor; the editor is
    ''' cancelled for that column even when there is no image.
    ''' </summary>
    Private Sub gvArtikelen_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvArtikelen.ShowingEditor

        Dim rowHandle As Integer = gvArtikelen.FocusedRowHandle

        If rowHandle >= 0 AndAlso
           gvArtikelen.FocusedColumn Is colAfbeelding Then

            Dim art As Artikel = gvArtikelen.GetRow(rowHandle)

            If Not art.Afbeelding Is Nothing Then
                Using dialog As New ImageDialog With {.Caption = art.Artikelnr & " - " & art.Omschrijving, .Image = art.Afbeelding}
                    dialog.TopMost = True
                    dialog.ShowDialog(Me)
                End Using
            End If

            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Tabs hidden by ClearData or the Draw methods become visible again as soon as they are
    ''' selected.
    ''' </summary>
    Private Sub BackstageViewControl1_SelectedTabChanged(sender As Object, e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles BackstageViewControl1.SelectedTabChanged
        If Not e.Item Is Nothing Then
            e.Item.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The progress indicator is attached to this control only while it is visible and detached
    ''' when it is hidden.
    ''' </summary>
    Private Sub MainControl_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not fProgressBar Is Nothing Then
            If Me.Visible Then
                fProgressBar.BaseControl = Me
            Else
                fProgressBar.BaseControl = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the manufacturer, then loads and draws its models, which also clears the types
    ''' column.
    ''' </summary>
    Private Sub sccAutomerken_ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData) Handles sccAutomerken.ItemSelected
        fSelectedCarManufacturer = groepData.Data
        DrawAutomodellen(GetAutomodellen(fSelectedCarManufacturer.ManufacturerId))
    End Sub

    ''' <summary>
    ''' Combines the stored manufacturer with the chosen model to load the types.
    ''' </summary>
    Private Sub sccAutomodellen_ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData) Handles sccAutomodellen.ItemSelected
        fSelectedCarModel = groepData.Data
        DrawAutoTypes(GetAutotypes(fSelectedCarManufacturer.ManufacturerId, fSelectedCarModel.ModelId))
    End Sub

    ''' <summary>
    ''' A type row only holds the short model, so the complete type is fetched by TypeId before
    ''' AutoSelectie.
    ''' </summary>
    Private Sub sccAutotypes_ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData) Handles sccAutotypes.ItemSelected
        fSelectedCarType = fCatalogFactory.GetCarTypeComplete(CType(groepData.Data, CarTypeModel).TypeId)
        AutoSelectie(fSelectedCarType)
    End Sub

    ''' <summary>
    ''' Rows from the plate lookup already hold complete car models.
    ''' </summary>
    Private Sub sccAutotypesCompleet_ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData) Handles sccAutotypesCompleet.ItemSelected
        AutoSelectie(groepData.Data)
    End Sub

    ''' <summary>
    ''' A parked list is started once the previous run has ended, whether that run was cancelled
    ''' or finished normally.
    ''' </summary>
    Private Sub fImageCacher_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles fImageCacher.RunWorkerCompleted

        ' Cleared right after starting, so the same list is not started again when this run
        ' completes.
        If Not delayedFetchlist Is Nothing Then
            fImageCacher.RunWorkerAsync(delayedFetchlist)
            delayedFetchlist = Nothing
        End If

    End Sub

End Class
