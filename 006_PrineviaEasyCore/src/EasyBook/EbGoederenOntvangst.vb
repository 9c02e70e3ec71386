' Keeps a bindable list of goods-receipt items and caches four summed amounts plus the item count,
' raising a change notification only for a total whose value actually changed. Recalculation is
' driven by the list's ListChanged event. Because each item implements INotifyPropertyChanged, the
' BindingList also reports edits to an item's TeBoekenBedrag, so the totals follow user input.
' Both database loads go through MergeItems, which swaps in a fresh list and carries over amounts
' already entered. SaveJournaalpostRegels then turns every item with a non-zero amount into one
' credit journal line.
Imports System.ComponentModel
Imports Prinevia.QuickORM

Namespace EasyBook
Public Class EbGoederenOntvangst
    Inherits EbObject
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' MergeItems replaces this instance rather than refilling it and raises "Items", so anything
    ''' bound to the old reference must re-read the Items property.
    ''' </summary>
    Private m_items As BindingList(Of EbGoederenOntvangstItem)
    ''' <summary>
    ''' These fields are compared with freshly computed sums in UpdateTellingen to decide which
    ''' notifications to raise.
    ''' </summary>
    Private m_aantalItems As Integer
    Private m_totaalRestant As Decimal
    Private m_totaalRestantDefinitief As Decimal
    Private m_totaalRestantNietDefinitief As Decimal
    Private m_totaalTeBoekenBedrag As Decimal

    Public ReadOnly Property Items As BindingList(Of EbGoederenOntvangstItem)
        Get
            Return m_items
        End Get
    End Property
    Public ReadOnly Property AantalItems As Integer
        Get
            Return m_aantalItems
        End Get
    End Property
    Public ReadOnly Property TotaalRestant As Decimal
        Get
            Return m_totaalRestant
        End Get
    End Property
    Public ReadOnly Property TotaalRestantDefinitief As Decimal
        Get
            Return m_totaalRestantDefinitief
        End Get
    End Property
    Public ReadOnly Property TotaalRestantNietDefinitief As Decimal
        Get
            Return m_totaalRestantNietDefinitief
        End Get
    End Property
    Public ReadOnly Property TotaalTeBoekenBedrag As Decimal
        Get
            Return m_totaalTeBoekenBedrag
        End Get
    End Property

    Public Sub New(context As EbContext)
        MyBase.New(context)

        m_items = New BindingList(Of EbGoederenOntvangstItem)
        m_items.RaiseListChangedEvents = True
        ' Without this handler the totals would only be recomputed by MergeItems and never after
        ' an individual item is edited.
        AddHandler m_items.ListChanged, AddressOf ItemVeranderd

        ' With an empty list every sum is zero and equals the field defaults, so this call raises
        ' no notifications.
        UpdateTellingen()
    End Sub

    Private Sub ItemVeranderd(sender As Object, e As ListChangedEventArgs)
        UpdateTellingen()
    End Sub

    ''' <summary>
    ''' Recomputes every total from scratch on each list change. For example, items with
    ''' RestantBedrag 100 and 40 give TotaalRestant 140; if only that total moved, only
    ''' "TotaalRestant" is raised.
    ''' </summary>
    Private Sub UpdateTellingen()
        Dim aantalItems As Integer = m_items.Count
        Dim totaalRestant As Decimal = 0
        Dim totaalRestantDefinitief As Decimal = 0
        Dim totaalRestantNietDefinitief As Decimal = 0
        Dim totaalTeBoekenBedrag As Decimal = 0
        For Each i In m_items
            totaalRestant += i.RestantBedrag
            totaalRestantDefinitief += i.RestantBedragDefinitief
            totaalRestantNietDefinitief += i.RestantBedragNietDefinitief
            totaalTeBoekenBedrag += i.TeBoekenBedrag
        Next

        If aantalItems <> m_aantalItems Then
            m_aantalItems = aantalItems
            NotifyPropertyChanged("AantalItems")
        End If
        If totaalRestant <> m_totaalRestant Then
            m_totaalRestant = totaalRestant
            NotifyPropertyChanged("TotaalRestant")
        End If
        If totaalRestantDefinitief <> m_totaalRestantDefinitief Then
            m_totaalRestantDefinitief = totaalRestantDefinitief
            NotifyPropertyChanged("TotaalRestantDefinitief")
        End If
        If totaalRestantNietDefinitief <> m_totaalRestantNietDefinitief Then
            m_totaalRestantNietDefinitief = totaalRestantNietDefinitief
            NotifyPropertyChanged("TotaalRestantNietDefinitief")
        End If
        If totaalTeBoekenBedrag <> m_totaalTeBoekenBedrag Then
            m_totaalTeBoekenBedrag = totaalTeBoekenBedrag
            NotifyPropertyChanged("TotaalTeBoekenBedrag")
        End If
    End Sub

    ''' <summary>
    ''' Fresh rows win, but each existing item with a non-zero TeBoekenBedrag adds its amount to
    ''' every fresh item with the same Nummer, or is kept as-is when no fresh item matches. Existing
    ''' items with zero are dropped. Example: old item 5 with 30 to book and fresh item 5 with 0
    ''' leaves one item 5 with 30.
    ''' </summary>
    Private Sub MergeItems(items As BindingList(Of EbGoederenOntvangstItem))
        Dim nieuweItems As New BindingList(Of EbGoederenOntvangstItem)

        For Each i In items
            nieuweItems.Add(i)
        Next

        For Each i In m_items
            If i.TeBoekenBedrag <> 0 Then
                Dim gevonden As Boolean = False

                For Each ni In nieuweItems
                    If ni.Nummer = i.Nummer Then
                        ' Goes through the item's setter, so the item's remaining amounts are
                        ' recomputed. No handler is attached to nieuweItems yet, so no totals are
                        ' recalculated during the merge.
                        ni.TeBoekenBedrag += i.TeBoekenBedrag
                        gevonden = True
                    End If
                Next

                If gevonden = False Then
                    nieuweItems.Add(i)
                End If
            End If
        Next

        ' The handler is detached and events are switched off before Clear, so clearing the old
        ' list does not recompute totals against a list that is about to be discarded. Kept items
        ' survive because they were already added to nieuweItems.
        RemoveHandler m_items.ListChanged, AddressOf ItemVeranderd
        m_items.RaiseListChangedEvents = False
        m_items.Clear()
        m_items = nieuweItems
        m_items.RaiseListChangedEvents = True
        AddHandler m_items.ListChanged, AddressOf ItemVeranderd

        NotifyPropertyChanged("Items")

        ' Needed because the swap itself raised no ListChanged event on the new list.
        UpdateTellingen()
    End Sub

    ''' <summary>
    ''' Writes one credit line per item with a non-zero TeBoekenBedrag, posted to the configured
    ''' goods-receipt ledger, with debit and invoice number zero and not definitive. Example: item
    ''' 1234, supplier 56, document A1, amount 75 gives credit 75 and the description "Ontv.1234
    ''' /levnr.56 /docnr.A1".
    ''' </summary>
    Public Sub SaveJournaalpostRegels(journaalpost As EbJournaalpost, mutatiedatum As DateTime, kostenplaatsnr As Integer)
        For Each i In m_items
            If i.TeBoekenBedrag <> 0 Then
                Dim regel As New EbJournaalpostRegel(Me.Context, journaalpost, False)
                regel.Filiaalnr = Context.Filiaalnr
                ' The ledger number is read from configuration again for every line inside the
                ' loop.
                regel.Grootboeknr = EbConfiguratie.GetWaarde(Context, EbConfiguratieOptie.GrootboekTeOntvangenInkoopFacturen).ToInt
                regel.Kostenplaatsnr = kostenplaatsnr
                regel.Mutatiedatum = mutatiedatum
                regel.Omschrijving = String.Format("Ontv.{0} /levnr.{1} /docnr.{2}", i.Nummer, i.Leveranciernr, i.Document)
                regel.Factuurnr = 0
                regel.BedragDebet = 0
                regel.BedragCredit = i.TeBoekenBedrag
                regel.Boekstuknr = i.Nummer
                regel.Leverancier = i.Leveranciernr
                regel.GoederenOntvangstNr = i.Nummer
                regel.Definitief = False
                regel.Blokkade = False

                journaalpost.SaveRegel(regel)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads every open receipt the statement returns and merges it with the current list, so
    ''' amounts already entered are not lost.
    ''' </summary>
    Public Sub GetAlleOpenstaandeGoederenOntvangstItems()
        Dim nieuweItems As New BindingList(Of EbGoederenOntvangstItem)

        Dim sqlcmd As New ExtSqlCommand(My.Resources.SqlStatements.GetEbGoederenOntvangstNrMetSaldo, False, Context.ConnectionString)
        Dim dt As DataTable = sqlcmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            Dim item As New EbGoederenOntvangstItem(Context, dr)
            nieuweItems.Add(item)
        Next

        MergeItems(nieuweItems)
    End Sub

    Public Sub FindOpenstaandeGoederenOntvangstItems(zoekString As String)
        Dim nieuweItems As New BindingList(Of EbGoederenOntvangstItem)

        Dim sqlcmd As New ExtSqlCommand(My.Resources.SqlStatements.FindEbGoederenOntvangstNrMetSaldo, False, Context.ConnectionString)
        ' The search text is wrapped in % on both sides, so the statement can match it anywhere in
        ' the searched field.
        sqlcmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekString))
        Dim dt As DataTable = sqlcmd.GetDataTable
        For Each dr As DataRow In dt.Rows
            Dim item As New EbGoederenOntvangstItem(Context, dr)
            nieuweItems.Add(item)
        Next

        MergeItems(nieuweItems)
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
End Class
End Namespace
