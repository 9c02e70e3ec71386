' Keeps one debtor's open receivable items in a bindable list, with running totals of the open
' amounts and of the payments entered on those items. The list is filled by the constructor from a
' mutation's payments, or later by loading items for the debtor; each load either replaces the
' list or merges into it. Every list change reruns UpdateTellingen, which raises PropertyChanged
' only for totals that moved. SaveBetalingen writes one payment record per item with a nonzero
' payment.
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbSubadministratieDebiteuren
    Inherits EbObject
    Implements ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' VervangBetalingen and AddPosten replace this list. Each replacement attaches the ListChanged
    ''' handler again, because without it the totals would stop following edits.
    ''' </summary>
    Private m_posten As New ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)

    ''' <summary>
    ''' Stays 0 when the constructor gets -1 for both numbers. Becomes -1 when a mutation has no
    ''' payments. In both cases the value is passed on unchanged to the item lookups.
    ''' </summary>
    Private m_debiteurnr As Integer
    Private m_aantalPosten As Integer
    Private m_totaalOpenstaandDefinitief As Decimal
    Private m_totaalOpenstaandNietDefinitief As Decimal
    Private m_totaalBetalingen As Decimal
    Private m_nogOpenstaandDefinitief As Decimal
    Private m_nogOpenstaandNietDefinitief As Decimal

    Public ReadOnly Property Posten() As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)
        Get
            Return m_posten
        End Get
    End Property


    Public ReadOnly Property Debiteurnr() As Integer
        Get
            Return m_debiteurnr
        End Get
    End Property

    Public ReadOnly Property AantalPosten() As Integer
        Get
            Return m_aantalPosten
        End Get
    End Property

    Public ReadOnly Property TotaalOpenstaandDefinitief() As Decimal
        Get
            Return m_totaalOpenstaandDefinitief
        End Get
    End Property

    Public ReadOnly Property TotaalOpenstaandNietDefinitief() As Decimal
        Get
            Return m_totaalOpenstaandNietDefinitief
        End Get
    End Property

    Public ReadOnly Property TotaalBetalingen() As Decimal
        Get
            Return m_totaalBetalingen
        End Get
    End Property

    Public ReadOnly Property NogOpenstaandDefinitief() As Decimal
        Get
            Return m_nogOpenstaandDefinitief
        End Get
    End Property

    Public ReadOnly Property NogOpenstaandNietDefinitief() As Decimal
        Get
            Return m_nogOpenstaandNietDefinitief
        End Get
    End Property


    Public Sub New(ByVal context As EbContext, ByVal debiteurnr As Integer, ByVal mutatienr As Integer)
        MyBase.New(context)

        ' A debtor number takes precedence. The mutation number is used only when the debtor
        ' number is -1.
        If debiteurnr <> -1 Then
            m_debiteurnr = debiteurnr
        ElseIf mutatienr <> -1 Then
            ' These items are added before the handler below is attached, so they trigger no
            ' update. The explicit UpdateTellingen call at the end computes their totals.
            BindSubadministratie(mutatienr)
        End If
        ' A BindingList raises ListChanged for additions, removals and resets. It also raises it
        ' for item edits when the item sends property-change notifications. Every such event
        ' recomputes all totals.
        AddHandler m_posten.ListChanged, AddressOf PostVeranderd
        m_posten.RaiseListChangedEvents = True

        UpdateTellingen()
    End Sub

    Private Sub PostVeranderd(ByVal sender As Object, ByVal e As ComponentModel.ListChangedEventArgs)
        UpdateTellingen()
    End Sub

    Private Sub UpdateTellingen()
        Dim aantalPosten As Integer = m_posten.Count

        Dim totaalOpenstaandDefinitief As Decimal = Decimal.Zero
        Dim totaalOpenstaandNietDefinitief As Decimal = Decimal.Zero
        Dim totaalBetalingen As Decimal = Decimal.Zero
        For Each post In m_posten
            totaalOpenstaandDefinitief += post.OpenstaandBedragDefinitief
            totaalOpenstaandNietDefinitief += post.OpenstaandBedragNietDefinitief
            totaalBetalingen += post.BetalingNu
        Next

        ' Each total is compared with its stored value, so PropertyChanged fires only for values
        ' that changed. For an empty list on a new object every field is already 0, so no event is
        ' raised.
        If m_aantalPosten <> aantalPosten Then
            m_aantalPosten = aantalPosten
            NotifyPropertyChanged("AantalPosten")
        End If

        If totaalOpenstaandDefinitief <> m_totaalOpenstaandDefinitief Then
            m_totaalOpenstaandDefinitief = totaalOpenstaandDefinitief
            NotifyPropertyChanged("TotaalOpenstaandDefinitief")
        End If

        If totaalOpenstaandNietDefinitief <> m_totaalOpenstaandNietDefinitief Then
            m_totaalOpenstaandNietDefinitief = totaalOpenstaandNietDefinitief
            NotifyPropertyChanged("TotaalOpenstaandNietDefinitief")
        End If

        If totaalBetalingen <> m_totaalBetalingen Then
            m_totaalBetalingen = totaalBetalingen
            NotifyPropertyChanged("TotaalBetalingen")
        End If

        ' The remaining balance is the open amount minus the payments entered now. For example,
        ' items open for 100 and 50 with payments of 30 and 0 give 150 - 30 = 120.
        If m_nogOpenstaandDefinitief <> totaalOpenstaandDefinitief - totaalBetalingen Then
            m_nogOpenstaandDefinitief = totaalOpenstaandDefinitief - totaalBetalingen
            NotifyPropertyChanged("NogOpenstaandDefinitief")
        End If

        If m_nogOpenstaandNietDefinitief <> totaalOpenstaandNietDefinitief - totaalBetalingen Then
            m_nogOpenstaandNietDefinitief = totaalOpenstaandNietDefinitief - totaalBetalingen
            NotifyPropertyChanged("NogOpenstaandNietDefinitief")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the items from the payments recorded under the mutation, one item per payment
    ''' number. The debtor number comes from the first payment and stays -1 when there are none.
    ''' </summary>
    Private Sub BindSubadministratie(ByVal mutatienr As Integer)
        Dim betalingen As ComponentModel.BindingList(Of EbDebiteurBetaling)
        betalingen = EbDebiteurBetaling.GetByMutatienr(Context, mutatienr)
        m_posten.Clear()

        m_debiteurnr = -1
        For Each betaling In betalingen
            If m_debiteurnr = -1 Then m_debiteurnr = betaling.Debiteurnr
            Dim post As New EbOpenstaandepostDebiteur(Context, betaling.Betalingnr)
            m_posten.Add(post)
        Next
    End Sub

    ''' <summary>
    ''' Returns a new list with every item of lijst1, followed by the items of lijst2 whose key
    ''' matches no item of lijst1. On a key clash the lijst1 instance wins. Duplicates within lijst2
    ''' are kept, and neither input list is changed.
    ''' </summary>
    Private Shared Function MergeBetalingen(ByVal lijst1 As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur),
                                           ByVal lijst2 As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)) _
                                                 As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)


        Dim lijstMerged As New ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)

        For Each post1 In lijst1
            lijstMerged.Add(post1)
        Next

        For Each post2 In lijst2
            Dim inLijst2 = False
            For Each post1 In lijst1
                If post1.EqualsKey(post2) Then inLijst2 = True
            Next
            If Not inLijst2 Then lijstMerged.Add(post2)
        Next
        Return lijstMerged
    End Function

    ''' <summary>
    ''' Takes the given items, but where a current item with a payment has the same key, that
    ''' existing instance is used instead, so the entered payment survives a reload. Current items
    ''' without a payment are dropped. If several current items match one key, all of them are
    ''' added.
    ''' </summary>
    Private Sub VervangBetalingen(ByVal openstaandeposten As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur))

        Dim openstaandePostenGemerged As New ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)
        Dim bestaandePosten = Me.Betalingen()
        For Each post As EbOpenstaandepostDebiteur In openstaandeposten
            Dim foundpost As Boolean = False
            For Each bestaandePost In bestaandePosten
                If bestaandePost.EqualsKey(post) Then
                    openstaandePostenGemerged.Add(bestaandePost)
                    foundpost = True
                End If
            Next
            If Not foundpost Then openstaandePostenGemerged.Add(post)
        Next
        m_posten = openstaandePostenGemerged
        AddHandler m_posten.ListChanged, AddressOf PostVeranderd
        m_posten.RaiseListChangedEvents = True

        UpdateTellingen()
    End Sub


    Private Sub ChangePosten(ByVal posten As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur))
        VervangBetalingen(posten)
    End Sub

    ''' <summary>
    ''' Returns a new list of the items with a nonzero payment, negative amounts included. The
    ''' entries are the same instances that are held in Posten.
    ''' </summary>
    Public Function Betalingen() As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)
        Dim lijstBetalingen As New ComponentModel.BindingList(Of EbOpenstaandepostDebiteur)
        For Each post In m_posten
            If post.BetalingNu <> Decimal.Zero Then lijstBetalingen.Add(post)
        Next
        Return lijstBetalingen
    End Function

    ''' <summary>
    ''' Saves one non-final debtor payment per item with a payment, through the supplied connection.
    ''' All of these payments share the given mutation, journal, document number, day book,
    ''' description and booking date.
    ''' </summary>
    Public Sub SaveBetalingen(ByVal cn As ExtSqlConnection, ByVal mutatienr As Integer, ByVal dagboeknr As Integer, ByVal omschrijving As String, ByVal journaalnr As Integer, ByVal boekstuknr As Integer, ByVal boekingsdatum As Date)
        Dim teBetalen = Betalingen()
        For Each betaling As EbOpenstaandepostDebiteur In teBetalen
            Dim eb = New EbDebiteurBetaling(Me.Context) With {
                .InternFactuurnr = betaling.InternFactuurnr,
                .Mutatienr = mutatienr,
                .Filiaalnr = betaling.Filiaalnr,
                .Debiteurnr = betaling.Debiteurnr,
                .Factuurnr = betaling.Factuurnr,
                .Boekingsdatum = boekingsdatum,
                .Dagboeknr = dagboeknr,
                .Omschrijving = omschrijving,
                .Journaalnr = journaalnr,
                .Boekstuknr = boekstuknr,
                .BedragBetaald = betaling.BetalingNu,
                .Definitief = False
            }
            eb.Save(cn)
        Next
    End Sub

    ''' <summary>
    ''' Loads the debtor's open items, passing definitief on to the lookup. The loaded items replace
    ''' the current ones, except that payments already entered on matching items are kept.
    ''' </summary>
    Public Sub GetOpenstaandePosten(ByVal definitief As Boolean)
        Dim posten As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur) = EbOpenstaandepostDebiteur.GetOpenstaandePosten(Context, m_debiteurnr, definitief)
        ChangePosten(posten)
    End Sub

    Public Sub GetAllePosten(ByVal datumVan As Date)
        Dim posten As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur) = EbOpenstaandepostDebiteur.GetAllePosten(Context, m_debiteurnr, datumVan)
        ChangePosten(posten)
    End Sub

    ''' <summary>
    ''' Existing items win over incoming ones with the same key, so their payments are kept. The
    ''' merged list is a new instance and so needs the handler again.
    ''' </summary>
    Public Sub AddPosten(ByVal posten As ComponentModel.BindingList(Of EbOpenstaandepostDebiteur))
        m_posten = MergeBetalingen(m_posten, posten)
        AddHandler m_posten.ListChanged, AddressOf PostVeranderd
        m_posten.RaiseListChangedEvents = True

        UpdateTellingen()
    End Sub

    ''' <summary>
    ''' Creates and saves a final zero invoice, then reloads it as an item by its internal invoice
    ''' number. Adding that item updates the totals through ListChanged. If the lookup finds
    ''' nothing, the invoice stays saved and Nothing is returned.
    ''' </summary>
    Public Function AddNulFactuur() As EbOpenstaandepostDebiteur
        Dim nieuweFactuur As EbDebiteurFactuur = EbDebiteurFactuur.CreateNulfactuur(Context, m_debiteurnr)
        nieuweFactuur.Definitief = True
        nieuweFactuur.Save()
        Dim newpost As EbOpenstaandepostDebiteur = EbOpenstaandepostDebiteur.GetPostByInternFactuurnr(Context, nieuweFactuur.InternFactuurnr)
        If Not newpost Is Nothing Then
            m_posten.Add(newpost)
            Return newpost
        Else
            Return Nothing
        End If
    End Function

#Region "INotifyPropertyChanged  Members"

    Public Event PropertyChanged As ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As [String])
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(info))
    End Sub

#End Region

End Class
End Namespace
