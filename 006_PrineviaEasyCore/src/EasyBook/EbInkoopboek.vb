' Gathers the purchase invoices booked on one journal post and tracks a selected invoice, together
' with its journal lines and its debit, credit and saldo totals. A line belongs to the selected
' invoice when its Boekstuknr equals the invoice's Boekstuknr. UpdateTellingen rebuilds that line
' list and the totals; it runs at construction, when HuidigeFactuur is set, on every ListChanged
' of the parent journal post's Regels, and at the end of AddInkoopFactuur. AddInkoopFactuur saves
' a new invoice, books a creditor line and an optional VAT line on the parent, and selects the
' invoice.
Imports System.ComponentModel

Namespace EasyBook
''' <summary>
''' EbInkoopboek stelt een complete factuur voor die ingeboekt wordt. 
''' </summary>
Public Class EbInkoopboek
    Inherits EbObject
    Implements INotifyPropertyChanged

    '------------------
    'DATA
    '------------------
    'refeentie naar parentJournaalpost
    Private parentJournaalpost As EbJournaalpost = Nothing
    ''' <summary>
    ''' Loaded in the constructor with GetByJournaalnr and extended by AddInkoopFactuur;
    ''' HuidigeFactuur may only be set to a member of this list or to Nothing.
    ''' </summary>
    Private m_inkoopfacturen As BindingList(Of EbCrediteurFactuur)
    Private m_huidigeFactuur As EbCrediteurFactuur = Nothing
    Private m_huidigDebet As Decimal
    Private m_huidigCredit As Decimal
    Private m_huidigSaldo As Decimal
    Private m_aantalFacturen As Integer
    ''' <summary>
    ''' Holds the same line objects as the parent's Regels, filtered on the selected invoice's
    ''' Boekstuknr, and is cleared and refilled on every recount.
    ''' </summary>
    Private m_regelshuidigefactuurboeking As BindingList(Of EbJournaalpostRegel) = New BindingList(Of EbJournaalpostRegel)
    '------------------
    'CONTRUCTOR
    '------------------
    ''' <summary>
    ''' Creert een nieuw inkoopboek gebaseerd op de gegeven journaalpost. 
    ''' Alle inkoopfacturen van deze journaalpost worden in het inkoopboek getoond.
    ''' </summary>
    Public Sub New(ByVal context As EbContext, ByVal journaalpost As EbJournaalpost)
        MyBase.New(context)
        parentJournaalpost = journaalpost

        'Haal alle facturen op waarvan de journaalpost hetzelfde is 
        m_inkoopfacturen = EbCrediteurFactuur.GetByJournaalnr(context, parentJournaalpost.Journaalnr, parentJournaalpost.Definitief)

        'Om bindingstechnische redenen.
        m_regelshuidigefactuurboeking.RaiseListChangedEvents = True

        ' No invoice is selected yet, so the totals stay 0 and only AantalFacturen moves to the
        ' loaded count.
        UpdateTellingen()

        'Voer opnieuw het tellingen uit wanneer een nieuwe regel toegevoegd wordt
        AddHandler parentJournaalpost.Regels.ListChanged, AddressOf RegelsVeranderd
    End Sub
    '------------------
    'PROPERTIES
    '------------------
    Public ReadOnly Property Inkoopfacturen() As BindingList(Of EbCrediteurFactuur)
        Get
            Return m_inkoopfacturen
        End Get
    End Property
    ''' <summary>
    ''' Setter die alle dynamische data updatet.
    ''' </summary>
    Public Property HuidigeFactuur() As EbCrediteurFactuur
        Get
            Return m_huidigeFactuur
        End Get
        Set(ByVal value As EbCrediteurFactuur)
            ' Nothing is accepted and clears the selection; any other invoice must already be in
            ' Inkoopfacturen.
            If (Not value Is Nothing AndAlso Not m_inkoopfacturen.Contains(value)) Then
                Throw New EasyBook.EbException(EbExceptionCode.FactuurBehoortNietTotJournaalpost, "Deze factuur is niet ingeboekt tijdens deze journaalpost.")
            End If
            m_huidigeFactuur = value
            ' Clearing first makes oldCount 0 inside UpdateTellingen, so switching from an invoice
            ' with 3 lines to another invoice with 3 lines still raises
            ' RegelsHuidigeFactuurboeking.
            m_regelshuidigefactuurboeking.Clear()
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
    Public ReadOnly Property RegelsHuidigeFactuurboeking() As BindingList(Of EbJournaalpostRegel)
        Get
            Return m_regelshuidigefactuurboeking
        End Get
    End Property
    '------------------
    'METHODS
    '------------------

    Private Sub RegelsVeranderd(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        UpdateTellingen()
    End Sub

    ''' <summary>
    ''' The backing field is passed ByRef, so it is updated in place, and PropertyChanged fires only
    ''' when the value really changes.
    ''' </summary>
    Private Sub CheckChangeAndRaise(ByVal propName As String, ByRef propValue As Decimal, ByVal newValue As Decimal)
        If (propValue <> newValue) Then
            propValue = newValue
            NotifyPropertyChanged(propName)
        End If
    End Sub
    Private Sub CheckChangeAndRaise(ByVal propName As String, ByRef propValue As Integer, ByVal newValue As Integer)
        If (propValue <> newValue) Then
            propValue = newValue
            NotifyPropertyChanged(propName)
        End If
    End Sub

    ''' <summary>
    ''' Example: if the selected invoice's lines are a credit of 121 and a debit of 21, HuidigDebet
    ''' becomes 21, HuidigCredit 121 and HuidigSaldo 21 - 121 = -100; with no invoice selected, all
    ''' three are 0.
    ''' </summary>
    Private Sub UpdateTellingen()
        Dim newAantalFacturen As Integer = m_inkoopfacturen.Count
        Dim oldCount As Integer = m_regelshuidigefactuurboeking.Count
        'Tel alle relevante bedragen van de actieve inkoopfactuur.
        '--------------------------------------------------
        Dim totalDebet As Decimal = 0
        Dim totalCredit As Decimal = 0
        Dim saldo As Decimal = 0
        'Heraad de boekingsregels.
        m_regelshuidigefactuurboeking.Clear()
        If Not m_huidigeFactuur Is Nothing Then
            'voegt alle regels van de overeenkomstige factuur toe. 
            For Each regel As EbJournaalpostRegel In parentJournaalpost.Regels
                If regel.Boekstuknr = m_huidigeFactuur.Boekstuknr Then
                    m_regelshuidigefactuurboeking.Add(regel)
                    totalDebet += regel.BedragDebet
                    totalCredit += regel.BedragCredit
                End If
            Next
        End If
        saldo = totalDebet - totalCredit

        'Raise de property changed events
        '--------------------------------------------------
        If oldCount <> m_regelshuidigefactuurboeking.Count Then
            NotifyPropertyChanged("RegelsHuidigeFactuurboeking")
        End If

        CheckChangeAndRaise("AantalFacturen", m_aantalFacturen, newAantalFacturen)
        CheckChangeAndRaise("HuidigDebet", m_huidigDebet, totalDebet)
        CheckChangeAndRaise("HuidigCredit", m_huidigCredit, totalCredit)
        CheckChangeAndRaise("HuidigSaldo", m_huidigSaldo, saldo)
    End Sub


    ''' <summary>
    ''' Sets the invoice's journal and day book numbers before saving it, so it is saved with this
    ''' journal post's numbers; it is then selected through the field, which skips the
    ''' HuidigeFactuur setter's membership check and clear.
    ''' </summary>
    Public Sub AddInkoopFactuur(ByVal factuur As EbCrediteurFactuur)
        Dim factomschrijving As String = String.Format("Crediteur {0} - stuknr.{1}", factuur.Crediteurnr, factuur.Boekstuknr)
        Dim btwomschrijving As String = String.Format("Crediteur {0} - stuknr.{1}", factuur.Crediteurnr, factuur.Boekstuknr)
        factuur.Journaalnr = parentJournaalpost.Journaalnr
        factuur.Dagboeknr = parentJournaalpost.Dagboek.Dagboeknr
        factuur.Save()
        m_inkoopfacturen.Add(factuur)
        m_huidigeFactuur = factuur


        Dim tmpRegel As EbJournaalpostRegel

        'Boek het negatieve bedrag op de crediteur.
        '---------------------------------------------
        tmpRegel = New EbJournaalpostRegel(Context, parentJournaalpost, False)
        tmpRegel.Filiaalnr = factuur.Filiaalnr
        tmpRegel.Grootboeknr = EbConfiguratie.GetWaarde(Context, EbConfiguratieOptie.GrootboekCrediteuren).ToInt()
        tmpRegel.Kostenplaatsnr = 0
        tmpRegel.Mutatiedatum = factuur.Factuurdatum
        tmpRegel.Omschrijving = factomschrijving
        tmpRegel.Factuurnr = factuur.Boekstuknr
        tmpRegel.BedragDebet = 0
        tmpRegel.BedragCredit = factuur.Factuurbedrag
        ' Setting Boekstuknr to the invoice's number is what makes UpdateTellingen count this line
        ' for the selected invoice.
        tmpRegel.Boekstuknr = factuur.Boekstuknr
        tmpRegel.Leverancier = factuur.Crediteurnr
        tmpRegel.GoederenOntvangstNr = 0
        tmpRegel.Definitief = False
        tmpRegel.Blokkade = True
        parentJournaalpost.SaveRegel(tmpRegel)

        'Boek het btw bedrag als positieve regel.
        '---------------------------------------------
        If factuur.BTWCodeClass.Percentage <> 0 Then
            tmpRegel = parentJournaalpost.CreateRegel()
            tmpRegel.Filiaalnr = factuur.Filiaalnr
            tmpRegel.Grootboeknr = factuur.BTWCodeClass.GrootboekBTWInkoop
            tmpRegel.Kostenplaatsnr = 0
            tmpRegel.Mutatiedatum = factuur.Factuurdatum
            tmpRegel.Omschrijving = btwomschrijving
            tmpRegel.Factuurnr = factuur.Boekstuknr
            ' The VAT amount goes on the debit side of the purchase VAT ledger taken from the
            ' invoice's VAT code.
            tmpRegel.BedragDebet = factuur.BtwBedrag
            tmpRegel.BedragCredit = 0
            tmpRegel.Boekstuknr = factuur.Boekstuknr
            tmpRegel.Leverancier = factuur.Crediteurnr
            tmpRegel.GoederenOntvangstNr = 0
            tmpRegel.Definitief = False
            parentJournaalpost.SaveRegel(tmpRegel)
        End If

        ' The recount follows once both lines are saved; the two explicit events are needed
        ' because the list and the selection were changed through fields rather than setters.
        UpdateTellingen()
        NotifyPropertyChanged("Inkoopfacturen")
        NotifyPropertyChanged("HuidigeFactuur")
    End Sub

    '------------------
    'EVENTS
    '------------------
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

End Class
End Namespace
