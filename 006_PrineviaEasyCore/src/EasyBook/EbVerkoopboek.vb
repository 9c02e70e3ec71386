' Books sales invoices inside one journal entry and tracks the journal lines, debit, credit and
' balance of the currently selected invoice. The constructor loads the invoices already booked
' under the entry's journal number. It also follows the entry's line list, so any change to those
' lines reruns UpdateTellingen. AddVerkoopFactuur links a new invoice to the entry and saves its
' receivable, VAT and revenue lines. HuidigeFactuur accepts only invoices from the loaded list.
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbVerkoopboek
    Inherits EbObject
    Implements ComponentModel.INotifyPropertyChanged

#Region "attributen"
    ''' <summary>
    ''' The journal entry whose lines feed the per-invoice totals and receive the lines written by
    ''' AddVerkoopFactuur.
    ''' </summary>
    Private parentJournaalpost As EbJournaalpost = Nothing

    ''' <summary>
    ''' De lijst van boekingen van verkoopfacturen tijdens deze journaalpost.
    ''' </summary>
    Private m_verkoopfacturen As ComponentModel.BindingList(Of EbDebiteurFactuur)

    ''' <summary>
    ''' De factuur die we momenteel aan het boeken zijn (of bezig zijn de inkomende betaling aan te geven).
    ''' </summary>
    Private m_huidigeFactuur As EbDebiteurFactuur = Nothing

    ''' <summary>
    ''' Sums over the current invoice's lines. All three are 0 while no invoice is selected.
    ''' </summary>
    Private m_huidigDebet As Decimal
    Private m_huidigCredit As Decimal
    Private m_huidigSaldo As Decimal

    ''' <summary>
    ''' Refreshed only in UpdateTellingen. It therefore catches up with m_verkoopfacturen at the
    ''' next selection change or line change.
    ''' </summary>
    Private m_aantalFacturen As Integer

    ''' <summary>
    ''' De regels van de factuurboekingen van de momenteel geselecteerde actieve IngeboekteVerkoopfactuur+,
    ''' in het jounaalpost.Regels.
    ''' </summary>
    Private m_regelshuidigefactuurboeking As New ComponentModel.BindingList(Of EbJournaalpostRegel)
#End Region

#Region "properties"
    Public ReadOnly Property Verkoopfacturen() As ComponentModel.BindingList(Of EbDebiteurFactuur)
        Get
            Return m_verkoopfacturen
        End Get
    End Property

    Public Property HuidigeFactuur() As EbDebiteurFactuur
        Get
            Return m_huidigeFactuur
        End Get
        Set(ByVal value As EbDebiteurFactuur)
            ' Nothing is allowed and clears the selection. Any other invoice must be found in the
            ' loaded list by Contains.
            If (Not value Is Nothing) AndAlso Not m_verkoopfacturen.Contains(value) Then
                Throw New EbException(EbExceptionCode.FactuurBehoortNietTotJournaalpost, "Deze factuur is niet ingeboekt tijdens deze journaalpost.")
            End If
            m_huidigeFactuur = value
            ' Rebuilds the lines and totals for the new selection. UpdateTellingen also runs when
            ' the journal's lines change.
            UpdateTellingen()
            NotifyPropertyChanged("HuidigeFactuur")
        End Set
    End Property

    Public ReadOnly Property HuidigDebet() As Decimal
        Get
            Return m_huidigDebet
        End Get
    End Property

    Public ReadOnly Property HuidigCredit() As Decimal
        Get
            Return m_huidigCredit
        End Get
    End Property

    Public ReadOnly Property HuidigSaldo() As Decimal
        Get
            Return m_huidigSaldo
        End Get
    End Property


    Public ReadOnly Property AantalFacturen() As Integer
        Get
            Return m_aantalFacturen
        End Get
    End Property

    Public ReadOnly Property RegelsHuidigeFactuurboeking() As ComponentModel.BindingList(Of EbJournaalpostRegel)
        Get
            Return m_regelshuidigefactuurboeking
        End Get
    End Property

#End Region

    Public Sub New(ByVal context As EbContext, ByVal journaalpost As EbJournaalpost)
        MyBase.New(context)

        parentJournaalpost = journaalpost

        m_verkoopfacturen = EbDebiteurFactuur.GetByJournaalnr(context,
                                                              parentJournaalpost.Journaalnr,
                                                              parentJournaalpost.Definitief)
        m_regelshuidigefactuurboeking.RaiseListChangedEvents = True

        ' Runs before the handler below is attached. With no invoice selected yet, it only sets
        ' the invoice count.
        UpdateTellingen()

        AddHandler parentJournaalpost.Regels.ListChanged, AddressOf RegelsVeranderd
    End Sub
    
    Private Sub RegelsVeranderd(ByVal sender As Object, ByVal e As ComponentModel.ListChangedEventArgs)
        UpdateTellingen()
    End Sub

    ''' <summary>
    ''' Writes through ByRef into the backing field and raises PropertyChanged only when the value
    ''' differs. The Integer overload below does the same for counts.
    ''' </summary>
    Private Sub CheckChangeAndRaise(ByVal propName As String, ByRef propValue As Decimal, ByVal newValue As Decimal)
        If propValue <> newValue Then
            propValue = newValue
            NotifyPropertyChanged(propName)
        End If
    End Sub

    Private Sub CheckChangeAndRaise(ByVal propName As String, ByRef propValue As Integer, ByVal newValue As Integer)
        If propValue <> newValue Then
            propValue = newValue
            NotifyPropertyChanged(propName)
        End If
    End Sub

    Private Sub UpdateTellingen()
        Dim aantalFacturen As Integer = m_verkoopfacturen.Count
        ' The old count is taken before Clear so that it can be compared with the refilled list
        ' afterwards.
        Dim aantalRegelsHuidigeFactuurboeking As Integer = m_regelshuidigefactuurboeking.Count

        Dim totaalDebet As Decimal = Decimal.Zero
        Dim totaalCredit As Decimal = Decimal.Zero
        Dim totaalSaldo As Decimal = Decimal.Zero

        ' The list is emptied and refilled in place. Bound consumers keep the same instance and
        ' receive its own Reset and ItemAdded events.
        m_regelshuidigefactuurboeking.Clear()

        If Not m_huidigeFactuur Is Nothing Then
            For Each regel As EbJournaalpostRegel In parentJournaalpost.Regels
                ' Lines belong to the invoice by invoice number. Lines of other invoices in the
                ' same journal entry are skipped.
                If regel.Factuurnr = m_huidigeFactuur.Factuurnr Then
                    m_regelshuidigefactuurboeking.Add(regel)
                    totaalDebet += regel.BedragDebet
                    totaalCredit += regel.BedragCredit
                End If
            Next
        End If

        ' For example, a debit line of 121 and credit lines of 21 and 100 give 121 - 121 = 0.
        totaalSaldo = totaalDebet - totaalCredit

        ' PropertyChanged for the line list fires only when the number of lines changes. A refill
        ' with the same count but different lines is reported only by the list's own events.
        If aantalRegelsHuidigeFactuurboeking <> m_regelshuidigefactuurboeking.Count Then
            NotifyPropertyChanged("RegelsHuidigeFactuurboeking")
        End If

        CheckChangeAndRaise("AantalFacturen", m_aantalFacturen, aantalFacturen)
        CheckChangeAndRaise("HuidigDebet", m_huidigDebet, totaalDebet)
        CheckChangeAndRaise("HuidigCredit", m_huidigCredit, totaalCredit)
        CheckChangeAndRaise("HuidigSaldo", m_huidigSaldo, totaalSaldo)
    End Sub


    ''' <summary>
    ''' Assigns the invoice to the entry's journal and day book, saves it, then writes its journal
    ''' lines. The first is a debit for the full amount on the configured receivables ledger. Next
    ''' comes a VAT credit when the VAT code's percentage is nonzero. Last comes a credit on revenue
    ''' for the amount excluding VAT. For 121 with 21 VAT that gives a debit of 121 and credits of
    ''' 21 and 100.
    ''' </summary>
    Public Sub AddVerkoopFactuur(ByVal factuur As EbDebiteurFactuur)
        ' Both descriptions use the invoice's document number, while the lines below store the
        ' invoice number in Boekstuknr.
        Dim beschrijvingKop As String = $"Debiteur {factuur.Debiteurnr} - stuknr.{factuur.Boekstuknr}"
        Dim beschrijvingRegelAlgemeen As String = $"Debiteur {factuur.Debiteurnr} - stuknr.{factuur.Boekstuknr}"

        factuur.Journaalnr = parentJournaalpost.Journaalnr
        factuur.Dagboeknr = parentJournaalpost.Dagboek.Dagboeknr
        factuur.Save()
        m_verkoopfacturen.Add(factuur)
        NotifyPropertyChanged("Verkoopfacturen")

        'Kopregel: Debiteuren ('Klant x') Deb: Bedrag     Cred: ' '
        Dim regel As EbJournaalpostRegel = New EbJournaalpostRegel(Context, parentJournaalpost, False)
        regel.Filiaalnr = factuur.Filiaalnr
        regel.Grootboeknr = EbConfiguratie.GetWaarde(Context, EbConfiguratieOptie.GrootboekDebiteuren).ToInt()
        regel.Kostenplaatsnr = 0
        regel.Mutatiedatum = factuur.Factuurdatum
        regel.Omschrijving = beschrijvingKop
        regel.Factuurnr = factuur.Factuurnr
        regel.BedragDebet = factuur.Factuurbedrag
        regel.BedragCredit = Decimal.Zero
        regel.Boekstuknr = factuur.Factuurnr
        regel.Leverancier = factuur.Debiteurnr
        regel.GoederenOntvangstNr = 0
        regel.Definitief = False
        regel.Blokkade = True
        parentJournaalpost.SaveRegel(regel)

        ' With a zero percentage no VAT line is written, and the revenue line still credits
        ' Factuurbedrag minus BtwBedrag.
        If factuur.BTWCodeClass.Percentage <> Decimal.Zero Then
            'BTW Deb: 0.00           Cred: Bedrag     'BTW Verkoop
            '    index                   van grootboek
            '                           regel.btwbedrag
            regel = parentJournaalpost.CreateRegel

            regel.Filiaalnr = factuur.Filiaalnr
            regel.Grootboeknr = factuur.BTWCodeClass.GrootboekBTWVerkoop
            regel.Kostenplaatsnr = 0
            regel.Mutatiedatum = factuur.Factuurdatum
            regel.Omschrijving = beschrijvingRegelAlgemeen
            regel.Factuurnr = factuur.Factuurnr
            regel.BedragDebet = Decimal.Zero
            regel.BedragCredit = factuur.BtwBedrag
            regel.Boekstuknr = factuur.Factuurnr
            regel.Leverancier = factuur.Debiteurnr
            regel.GoederenOntvangstNr = 0
            regel.Definitief = False
            parentJournaalpost.SaveRegel(regel)
        End If

        'Omzet: Deb: 0.00           Cred: Bedrag-btwbedrag   'index van grootboek
        regel = parentJournaalpost.CreateRegel
        regel.Filiaalnr = factuur.Filiaalnr
        regel.Grootboeknr = factuur.BTWCodeClass.GrootboekOmzetBTWVerkoop
        regel.Kostenplaatsnr = 0
        regel.Mutatiedatum = factuur.Factuurdatum
        ' Zero invoices get their own description on the revenue line only. The other lines keep
        ' the general text.
        If factuur.Nulfactuur Then
            regel.Omschrijving = String.Format("Debiteur {0} - Nulfactuur", factuur.Debiteurnr)
        Else
            regel.Omschrijving = beschrijvingRegelAlgemeen
        End If
        regel.Factuurnr = factuur.Factuurnr
        regel.BedragDebet = Decimal.Zero
        regel.BedragCredit = factuur.Factuurbedrag - factuur.BtwBedrag
        regel.Boekstuknr = factuur.Factuurnr
        regel.Leverancier = factuur.Debiteurnr
        regel.GoederenOntvangstNr = 0
        regel.Definitief = False
        parentJournaalpost.SaveRegel(regel)
    End Sub

#Region "INotifyPropertyChanged  Members"

    Public Event PropertyChanged As ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As [String])
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
    End Sub

#End Region


End Class
End Namespace
