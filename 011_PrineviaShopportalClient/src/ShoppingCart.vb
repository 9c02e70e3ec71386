' Wraps a third-party shop portal session for a WinForms host. StartPortal stores the credentials
' and vehicle data, then requests a session URL on a BackgroundWorker while a progress indicator
' is shown. It then opens that URL in a modal viewer dialog. ProcessCartItems copies the remote
' cart into local ShoppingCartItem objects, can place the order first, and then empties the remote
' cart. State is shared through the ShopPortal fields: later calls such as OrderShoppingCart and
' UpdateCartItem overwrite the stored credentials, and m_result, m_lastException and m_state
' report the outcome back to the caller.
Imports Prinevia.ShopportalClient.EW.Shopportal
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.EasyCore.WinForms.Databinding


''' <summary>
''' Local, editable copy of one cart line from the third-party API, filled by ProcessCartItems and
''' sent back through UpdateCartItem.
''' </summary>
Public Class ShoppingCartItem
    Public Property Artikelnr As String
    Public Property Artikelgroep As Integer
    Public Property InternArtikelnr As Integer
    Public Property Omschrijving As String
    Public Property Nettoprijs As Decimal
    Public Property Brutoprijs As Decimal
    Public Property Aantal As Decimal
    Public Property SyncId As String
    Public Property TekstRegels As ThirdPartyApi.ShoppingCartItemTekstregels


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every field from the API item. TekstRegels is assigned by reference, so both objects
    ''' point to the same text-line object.
    ''' </summary>
    Public Sub New(item As ThirdPartyApi.ShoppingCartItemBase)
        Me.New
        Artikelnr = item.Artikelnr
        Artikelgroep = item.Artikelgroep
        InternArtikelnr = item.InternArtikelnr
        Omschrijving = item.Omschrijving
        Nettoprijs = item.Nettoprijs
        Brutoprijs = item.Brutoprijs
        Aantal = item.Aantal
        SyncId = item.SyncID
        TekstRegels = item.Tekstregels
    End Sub


    ''' <summary>
    ''' Pads InternArtikelnr to eight digits and Artikelgroep to six. For example, 42, "AB1", 7 and
    ''' quantity 3 give "00000042 AB1 000007 (3)".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0:00000000} {1} {2:000000} ({3})", InternArtikelnr, Artikelnr, Artikelgroep, Aantal)
    End Function

    ''' <summary>
    ''' Inverse of the converting constructor: it copies the same nine fields back, so a round trip
    ''' keeps every value.
    ''' </summary>
    Public Function ToShoppingCartItemBase() As ThirdPartyApi.ShoppingCartItemBase
        Dim result As New ThirdPartyApi.ShoppingCartItemBase
        result.Artikelnr = Artikelnr
        result.Artikelgroep = Artikelgroep
        result.InternArtikelnr = InternArtikelnr
        result.Omschrijving = Omschrijving
        result.Nettoprijs = Nettoprijs
        result.Brutoprijs = Brutoprijs
        result.Aantal = Aantal
        result.Tekstregels = TekstRegels
        result.SyncID = SyncId
        Return result
    End Function

End Class


''' <summary>
''' Article-type/quantity pair that DoSessionWork joins into the Maintenance_GenArts session
''' parameter.
''' </summary>
Public Class ShopPortalGenArtAantal
    Public Property GenArt As Integer
    Public Property Aantal As Integer

    Public Sub New()

    End Sub

    Public Sub New(genArt As Integer, aantal As Integer)
        Me.GenArt = genArt
        Me.Aantal = aantal
    End Sub

    ''' <summary>
    ''' Renders as "GenArt:Aantal". For example, GenArt 12 and Aantal 2 give "12:2".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("{0}:{1}", GenArt, Aantal)
    End Function
End Class

''' <summary>
''' One supplier row from the member list. SelectLeverancier fills it from the GrossierID, Naam and
''' ApiKey columns.
''' </summary>
Public Class ShopPortalGrossier
    Public Property GrossierID As Integer
    Public Property Naam As String
    Public Property ApiKey As String
End Class

Public Class LeverancierApiKey
    Public Property GrossierID As Integer
    Public Property Naam As String
    Public Property ApiKey As String
End Class

Public Class ShopPortal

    Public Enum Browsers As Integer
        DotNet = 0
        Chromium = 1
    End Enum

    Public Event PortalError(sender As Object, e As EventArgs)
    Public Event PortalCompleted(sender As Object, e As EventArgs)


    ''' <summary>
    ''' Key passed only to GetMembers in SelectLeverancier. It is separate from the per-session
    ''' m_apiKey.
    ''' </summary>
    Private EW_API_KEY As String = "<EW_API_KEY>"

    Private m_ThirdPartyApi As New ThirdPartyApi.ThirdPartyApi
    Private m_MainApi As New MainApi.MainApi

    Private m_baseControl As Control
    Private m_apiKey As String
    Private m_username As String
    Private m_password As String
    Private m_kenteken As String
    Private m_ktype As Integer
    ''' <summary>
    ''' Only read when m_ktype is non-zero. It may be Nothing, which sends an empty list.
    ''' </summary>
    Private m_genArts As List(Of ShopPortalGenArtAantal)
    Private m_Titel As String = "Shop Portal"
    Private m_startURL As String


    ''' <summary>
    ''' Cleared and refilled by each successful ProcessCartItems, before the remote cart is deleted.
    ''' </summary>
    Private m_shoppingCartItems As New List(Of ShoppingCartItem)
    Private m_lastException As Exception
    Private m_voortgangsIndicator As EcVoortgangsIndicator
    Private m_sessionWorker As System.ComponentModel.BackgroundWorker
    Private m_sessionResponse As ThirdPartyApi.ThirdPartySessionResponse

    Private m_lockObject As New Object
    ''' <summary>
    ''' 1 while StartPortal is running. It is set to 0 after the viewer dialog closes, or when
    ''' startup throws.
    ''' </summary>
    Private m_state As Integer
    ''' <summary>
    ''' Reset to Initialized by StartPortal. ProcessCartItems sets Processed or Problem, and Cancel
    ''' sets Cancelled.
    ''' </summary>
    Private m_result As ShopPortalResult = ShopPortalResult.Initialized


    Private m_orderResponse As ThirdPartyApi.ShoppingCartOrderResponse = Nothing

    ''' <summary>
    ''' Shared by all instances: every StartPortal call overwrites it, and StartModule reads it to
    ''' choose the viewer's browser engine.
    ''' </summary>
    Public Shared Property BrowserMode As Browsers = Browsers.DotNet


    Public ReadOnly Property ApiKey As String
        Get
            ApiKey = m_apiKey
        End Get
    End Property

    Public ReadOnly Property Username As String
        Get
            Username = m_username
        End Get
    End Property

    Public ReadOnly Property Password As String
        Get
            Password = m_password
        End Get
    End Property

    Public ReadOnly Property Kenteken As String
        Get
            Kenteken = m_kenteken
        End Get
    End Property


    Public ReadOnly Property StartURL As String
        Get
            StartURL = m_startURL
        End Get
    End Property

    Public Property Opmerking As String

    Public Property Referentie As String

    Public ReadOnly Property OrderResponse As ThirdPartyApi.ShoppingCartOrderResponse
        Get
            OrderResponse = m_orderResponse
        End Get
    End Property


    Public ReadOnly Property ShoppingCartItemCount As Integer
        Get
            ShoppingCartItemCount = m_shoppingCartItems.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the internal list itself, so changes made by callers also change this instance's
    ''' cart.
    ''' </summary>
    Public ReadOnly Property ShoppingCartItems As List(Of ShoppingCartItem)
        Get
            ShoppingCartItems = m_shoppingCartItems
        End Get
    End Property


    Public ReadOnly Property LastException As Exception
        Get
            LastException = m_lastException
        End Get
    End Property

    Public ReadOnly Property State As Integer
        Get
            State = m_state
        End Get
    End Property

    Public ReadOnly Property Result As ShopPortalResult
        Get
            Result = m_result
        End Get
    End Property


    Public Sub New()
        MyBase.New()
    End Sub

    Public Property DirectBesteld As Boolean = False
    ''' <summary>
    ''' When set, ProcessCartItems places the order before copying the cart items.
    ''' </summary>
    Public Property DirectBesteldLevermethode As Levermethode = Nothing

    ''' <summary>
    ''' An index outside 0 to ShoppingCartItemCount-1 throws from the List indexer.
    ''' </summary>
    Public Function GetShoppingCartItem(index As Integer) As ShoppingCartItem
        Return m_shoppingCartItems(index)
    End Function


    ''' <summary>
    ''' Overload without vehicle type. It leaves m_ktype and m_genArts as an earlier call set them.
    ''' On a new instance m_ktype is 0, so no KType or GenArts are sent.
    ''' </summary>
    Public Sub StartPortal(baseControl As Control, apiKey As String, username As String, password As String, kenteken As String, Optional titel As String = "Shop Portal", Optional browser As Browsers = Browsers.DotNet)
        ShopPortal.BrowserMode = browser
        m_lastException = Nothing
        m_state = 1
        m_baseControl = baseControl
        m_apiKey = apiKey
        m_username = username
        m_password = password
        m_kenteken = kenteken
        m_Titel = titel

        m_result = ShopPortalResult.Initialized


        Try

            m_voortgangsIndicator = New EcVoortgangsIndicator
            m_voortgangsIndicator.BaseControl = baseControl
            ' Unlike the KType overload, this one leaves the base control enabled while the
            ' indicator shows.
            m_voortgangsIndicator.AutoDisableBaseControl = False
            m_voortgangsIndicator.Text = "Opstarten Shop Portal..."
            m_voortgangsIndicator.StepValueMax = 0
            m_voortgangsIndicator.StepValue = 0
            m_voortgangsIndicator.Show()

            m_sessionWorker = New System.ComponentModel.BackgroundWorker
            AddHandler m_sessionWorker.DoWork, AddressOf DoSessionWork
            AddHandler m_sessionWorker.RunWorkerCompleted, AddressOf SessionWorkCompleted
            m_sessionWorker.RunWorkerAsync()

            ' Blocks the caller but keeps pumping window messages, polling every 25 ms, until the
            ' worker is no longer busy.
            While m_sessionWorker.IsBusy
                Application.DoEvents()
                Threading.Thread.Sleep(25)
            End While

        Catch ex As Exception
            SyncLock m_lockObject
                m_lastException = ex
                m_state = 0
            End SyncLock

            RaiseEvent PortalError(Me, EventArgs.Empty)

        End Try
    End Sub

    ''' <summary>
    ''' Same startup as the other overload, but also stores the vehicle type and article list, and
    ''' lets the indicator disable the base control.
    ''' </summary>
    Public Sub StartPortal(baseControl As Control, apiKey As String, username As String, password As String, kenteken As String, ktype As Integer, genArts As List(Of ShopPortalGenArtAantal), Optional titel As String = "Shop Portal", Optional browser As Browsers = Browsers.DotNet)
        ShopPortal.BrowserMode = browser
        m_lastException = Nothing
        m_state = 1
        m_baseControl = baseControl
        m_apiKey = apiKey
        m_username = username
        m_password = password
        m_kenteken = kenteken
        m_ktype = ktype
        m_genArts = genArts
        m_Titel = titel

        m_result = ShopPortalResult.Initialized


        Try

            m_voortgangsIndicator = New EcVoortgangsIndicator
            m_voortgangsIndicator.BaseControl = baseControl
            m_voortgangsIndicator.AutoDisableBaseControl = True
            m_voortgangsIndicator.Text = "Opstarten Shop Portal..."
            m_voortgangsIndicator.StepValueMax = 0
            m_voortgangsIndicator.StepValue = 0
            m_voortgangsIndicator.Show()

            m_sessionWorker = New System.ComponentModel.BackgroundWorker
            AddHandler m_sessionWorker.DoWork, AddressOf DoSessionWork
            AddHandler m_sessionWorker.RunWorkerCompleted, AddressOf SessionWorkCompleted
            m_sessionWorker.RunWorkerAsync()

            While m_sessionWorker.IsBusy
                Application.DoEvents()
                Threading.Thread.Sleep(25)
            End While

        Catch ex As Exception
            SyncLock m_lockObject
                m_lastException = ex
                m_state = 0
            End SyncLock

            RaiseEvent PortalError(Me, EventArgs.Empty)

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It leaves m_startURL as Nothing on any failure, which StartModule
    ''' then reports as an invalid URL.
    ''' </summary>
    Private Sub DoSessionWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        m_sessionResponse = Nothing
        m_startURL = Nothing

        Try

            Dim sessionRequest As New ThirdPartyApi.ThirdPartySessionRequest
            sessionRequest.BestelKnopTekst = "Verwerken"
            sessionRequest.BestelKnopNavigateUrl = "http://bestel/"
            If Not String.IsNullOrEmpty(Me.Kenteken) Then
                sessionRequest.Kenteken = Me.Kenteken
            End If
            ' Example: ktype 5 with pairs (12,2) and (34,1) sends KType 5 and the single parameter
            ' "Maintenance_GenArts=12:2,34:1".
            If m_ktype <> 0 Then
                sessionRequest.KType = m_ktype
                Dim genArtsStr As String = ""
                If m_genArts IsNot Nothing Then
                    genArtsStr = String.Join(",", m_genArts.Select(Function(g) g.ToString))
                End If
                Dim sessionParameters As New List(Of String)
                sessionParameters.Add(String.Format("Maintenance_GenArts={0}", genArtsStr))
                sessionRequest.Parameters = sessionParameters.ToArray
            End If
            m_sessionResponse = m_ThirdPartyApi.GetShopPortalSession(Me.ApiKey, Me.Username, Me.Password, sessionRequest)
            If m_sessionResponse IsNot Nothing Then
                m_startURL = m_sessionResponse.StartURL
            End If

        Catch ex As Exception
            SyncLock m_lockObject
                m_lastException = ex
            End SyncLock

        End Try
    End Sub

    ''' <summary>
    ''' State drops to 0 only after StartModule returns, which happens once the modal dialog has
    ''' closed or the URL error has been shown.
    ''' </summary>
    Private Sub SessionWorkCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        StartModule()
        m_state = 0
    End Sub

    Private Sub StartModule()
        ' An empty or missing URL covers both a failed request and a response without StartURL.
        If String.IsNullOrEmpty(m_startURL) Then
            m_voortgangsIndicator.Hide()
            EcMsgBox.Show("Het is niet gelukt de module op te starten (geen geldige URL ontvangen).", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Using dlg As New mdlShopPortalViewer
            If ShopPortal.BrowserMode = Browsers.Chromium Then
                dlg.BrowserMode = MultiBrowser.MultiBrowser.BrowserModes.Chromium
            Else
                dlg.BrowserMode = MultiBrowser.MultiBrowser.BrowserModes.CLR
            End If
            dlg.Caption = m_Titel

            ' Passes this instance to the dialog before it is shown, then hides the indicator so
            ' it does not sit over the dialog.
            dlg.Init(Me)
            m_voortgangsIndicator.Hide()
            If m_baseControl Is Nothing Then
                FrmShowUcFunctionKeys.ShowModuleDialog(dlg)
            Else
                FrmShowUcFunctionKeys.ShowModuleDialog(dlg, , , FormStartPosition.CenterParent, , m_baseControl)
            End If
        End Using

        ' Raised only when a URL was received. The early exit above skips it.
        RaiseEvent PortalCompleted(Me, EventArgs.Empty)
    End Sub


    ''' <summary>
    ''' Fetches the cart first, so the items are still returned after an optional order. Any
    ''' exception sets Problem and skips the remote delete. If the cart comes back as Nothing, the
    ''' loop throws and the result is Problem.
    ''' </summary>
    Public Sub ProcessCartItems()
        Try
            Dim items As ThirdPartyApi.ShoppingCartItemBase() = m_ThirdPartyApi.GetShoppingCart(m_apiKey, m_username, m_password)
            If Me.DirectBesteldLevermethode IsNot Nothing Then
                ' Pickup maps to 0 and delivery to 1. OrderShoppingCart translates these codes
                ' into Afhalen or Bezorgen, and the order is always placed with complete delivery
                ' requested.
                Dim orderNr As Long = Me.OrderShoppingCart(Me.ApiKey, Me.Username, Me.Password, Me.Referentie, Me.Opmerking, IIf(DirectBesteldLevermethode.Afhalen, 0, 1), DirectBesteldLevermethode.LeverdatumTijd, True)
                If Me.m_orderResponse IsNot Nothing Then
                    Dim leveranciersOrdernr As Long = Me.m_orderResponse.OrdernrLeverancier
                End If
            End If
            m_shoppingCartItems.Clear()
            For Each item As ThirdPartyApi.ShoppingCartItemBase In items
                m_shoppingCartItems.Add(New ShoppingCartItem(item))
            Next
            ' Empties the remote cart only after the local copy is complete, so that a failed copy
            ' leaves the remote cart intact.
            m_ThirdPartyApi.DeleteShoppingCart(m_apiKey, m_username, m_password)
            m_result = ShopPortalResult.Processed

        Catch ex As Exception
            m_result = ShopPortalResult.Problem
            m_lastException = ex

        End Try
    End Sub


    ''' <summary>
    ''' Replaces the stored credentials before sending the converted item, and returns the service's
    ''' integer result unchanged.
    ''' </summary>
    Public Function UpdateCartItem(apiKey As String, username As String, password As String, item As ShoppingCartItem) As Integer
        m_apiKey = apiKey
        m_username = username
        m_password = password
        Return m_ThirdPartyApi.UpdateShoppingCartItem(m_apiKey, m_username, m_password, item.ToShoppingCartItemBase)
    End Function


    ''' <summary>
    ''' Only records the outcome. It does not stop a running session or dialog.
    ''' </summary>
    Public Sub Cancel()
        m_result = ShopPortalResult.Cancelled
    End Sub

    ''' <summary>
    ''' Returns the chosen supplier, or Nothing if the member list is missing, does not hold exactly
    ''' one table, or the dialog is not confirmed with OK.
    ''' </summary>
    Public Function SelectLeverancier() As ShopPortalGrossier
        'Haal alle leveranciers op bij de Easy Webservice.
        Dim ds As System.Data.DataSet = m_MainApi.GetMembers(EW_API_KEY)
        If ds Is Nothing Then Return Nothing
        If ds.Tables.Count <> 1 Then Return Nothing

        Dim dt As System.Data.DataTable
        dt = ds.Tables(0)

        Using dlg As New FrmKeuzeScherm("Selecteer leverancier", , True, True, False, False)

            'Alle rijen in de resultaattable toevoegen aan de keusechecklistbox
            dlg.VerplichteKeuze = False
            'Er is wel mogelijkheid om te annuleren
            For Each row As System.Data.DataRow In dt.Rows
                ' These assignments convert column values implicitly, so a missing column or a
                ' DBNull value throws.
                Dim LeverancierID As Integer = row.Item("GrossierID")
                Dim LeverancierNaam As String = row.Item("Naam")
                Dim ApiKey As String = row.Item("ApiKey")

                Dim LeverancierItem As New ShopPortalGrossier With {.GrossierID = LeverancierID, .Naam = LeverancierNaam, .ApiKey = ApiKey}

                dlg.AddItem(LeverancierID, LeverancierNaam, LeverancierItem)
            Next row

            ' On OK, returns the object attached to the chosen entry, which is the
            ' ShopPortalGrossier added in the loop.
            If dlg.ShowDialog(GlobalFunctions.GetGlobalParentForm, -1) = DialogResult.OK Then
                Return dlg.GetResultaat.Object
            Else
                Return Nothing
            End If

        End Using
    End Function

    ''' <summary>
    ''' Replaces the stored credentials, sends the order request and keeps the full response in
    ''' m_orderResponse for the OrderResponse property.
    ''' </summary>
    Public Function OrderShoppingCart(apiKey As String, username As String, password As String, referentie As String, opmerking As String, afhalenOfBezorgen As Integer, levertijd As DateTime, compleetLeveren As Boolean) As Long
        m_apiKey = apiKey
        m_username = username
        m_password = password

        Dim req As New ThirdPartyApi.ShoppingCartOrderRequest
        req.Referentie = referentie
        req.Opmerking = opmerking

        ' Codes other than 0 or 1 leave LeverMode at the request's default value.
        Select Case afhalenOfBezorgen
            Case 0
                req.LeverMode = ThirdPartyApi.LeverModeSoort.Afhalen
            Case 1
                req.LeverMode = ThirdPartyApi.LeverModeSoort.Bezorgen
        End Select
        req.Levertijd = levertijd
        req.CompleetLeveren = compleetLeveren

        m_orderResponse = m_ThirdPartyApi.OrderShoppingCart(m_apiKey, m_username, m_password, req)

        ' If the service returns Nothing, reading the order number throws to the caller.
        Return OrderResponse.OrdernrLeverancier
    End Function

End Class
