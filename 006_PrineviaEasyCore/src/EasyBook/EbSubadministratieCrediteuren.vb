' Keeps the open posts of one creditor in a bindable list, together with totals derived from them,
' so payments can be entered against those posts. Any change in the list triggers UpdateTellingen,
' which recomputes every total from scratch and raises PropertyChanged for each total that
' changed. Posts come either from an existing mutation's payments (via the constructor) or from
' queries by creditor number. Reloads keep the existing post objects that already carry a payment.
' SaveBetalingen then writes one non-final EbCrediteurBetaling for each post with a non-zero
' payment, over a connection the caller supplies.
Imports Prinevia.QuickORM
Imports System.ComponentModel

Namespace EasyBook
    Public Class EbSubadministratieCrediteuren
        Inherits EbObject
        Implements INotifyPropertyChanged

#Region "Posten"
        ''' <summary>
        ''' VervangBetalingen and AddPosten replace this with a new list and attach the ListChanged
        ''' handler to it. Code that kept an earlier reference from Posten still sees the old list.
        ''' </summary>
        Private m_posten As New BindingList(Of EbOpenstaandepostCrediteur)

        Public ReadOnly Property Posten As BindingList(Of EbOpenstaandepostCrediteur)
            Get
                Return m_posten
            End Get
        End Property

        Private m_crediteurnr As Integer
        Public ReadOnly Property Crediteurnr As Integer
            Get
                Return m_crediteurnr
            End Get
        End Property

        Private m_aantalPosten As Integer
        Public ReadOnly Property AantalPosten As Integer
            Get
                Return m_aantalPosten
            End Get
        End Property

        Private m_totaalOpenstaandDefinitief As Decimal
        Public ReadOnly Property TotaalOpenstaandDefinitief As Decimal
            Get
                Return m_totaalOpenstaandDefinitief
            End Get
        End Property

        Private m_totaalOpenstaandNietDefinitief As Decimal
        Public ReadOnly Property TotaalOpenstaandNietDefinitief As Decimal
            Get
                Return m_totaalOpenstaandNietDefinitief
            End Get
        End Property

        Private m_totaalBetalingen As Decimal
        Public ReadOnly Property TotaalBetalingen As Decimal
            Get
                Return m_totaalBetalingen
            End Get
        End Property

        Private m_nogOpenstaandDefinitief As Decimal
        Public ReadOnly Property NogOpenstaandDefinitief As Decimal
            Get
                Return m_nogOpenstaandDefinitief
            End Get
        End Property

        Private m_nogOpenstaandNietDefinitief As Decimal
        Public ReadOnly Property NogOpenstaandNietDefinitief As Decimal
            Get
                Return m_nogOpenstaandNietDefinitief
            End Get
        End Property

        ''' <summary>
        ''' -1 means "not given". A creditor number wins, and mutatienr is used only when
        ''' crediteurnr is -1; with both -1 the creditor stays 0 and the list stays empty. The
        ''' handler is attached after binding, so posts added in BindSubadministratie do not each
        ''' trigger a recount; the single UpdateTellingen call afterwards covers them.
        ''' </summary>
        Public Sub New(ByVal context As EbContext, ByVal crediteurnr As Integer, ByVal mutatienr As Integer)
            MyBase.New(context)
            If crediteurnr <> -1 Then
                m_crediteurnr = crediteurnr
            ElseIf mutatienr <> -1 Then
                BindSubadministratie(mutatienr)
            End If
            AddHandler m_posten.ListChanged, AddressOf PostVeranderd
            m_posten.RaiseListChangedEvents = True
            UpdateTellingen()
        End Sub

        ''' <summary>
        ''' BindingList raises ListChanged for adds, removes and resets, and for item changes when
        ''' the items implement INotifyPropertyChanged; each of these triggers a full recount.
        ''' </summary>
        Private Sub PostVeranderd(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            UpdateTellingen()
        End Sub

        ''' <summary>
        ''' Recomputes from scratch rather than adjusting by the change, so any list event leaves
        ''' correct totals. The payment sum is subtracted from both open totals. With definitief
        ''' posts open for 100 and 50 and BetalingNu of 30 and 0, TotaalOpenstaandDefinitief is 150,
        ''' TotaalBetalingen is 30 and NogOpenstaandDefinitief is 120.
        ''' </summary>
        Private Sub UpdateTellingen()
            Dim newAantaltPosten As Integer = m_posten.Count
            Dim newTotaalOpenstaandDefinitief As Decimal = 0.0
            Dim newTotaalOpenstaandNietDefinitief As Decimal = 0.0
            Dim newTotaalBetaling As Decimal = 0.0
            For Each post In m_posten
                newTotaalOpenstaandDefinitief += post.OpenstaandBedragDefinitief
                newTotaalOpenstaandNietDefinitief += post.OpenstaandBedragNietDefinitief
                newTotaalBetaling += post.BetalingNu
            Next
            ' Each total is stored and announced only when it differs from the stored value, so
            ' listeners get no event for unchanged totals.
            If m_aantalPosten <> newAantaltPosten Then
                m_aantalPosten = newAantaltPosten
                NotifyPropertyChanged("AantalPosten")
            End If
            If newTotaalOpenstaandDefinitief <> m_totaalOpenstaandDefinitief Then
                m_totaalOpenstaandDefinitief = newTotaalOpenstaandDefinitief
                NotifyPropertyChanged("TotaalOpenstaandDefinitief")
            End If
            If newTotaalOpenstaandNietDefinitief <> m_totaalOpenstaandNietDefinitief Then
                m_totaalOpenstaandNietDefinitief = newTotaalOpenstaandNietDefinitief
                NotifyPropertyChanged("TotaalOpenstaandNietDefinitief")
            End If
            If newTotaalBetaling <> m_totaalBetalingen Then
                m_totaalBetalingen = newTotaalBetaling
                NotifyPropertyChanged("TotaalBetalingen")
            End If
            If m_nogOpenstaandDefinitief <> newTotaalOpenstaandDefinitief - newTotaalBetaling Then
                m_nogOpenstaandDefinitief = newTotaalOpenstaandDefinitief - newTotaalBetaling
                NotifyPropertyChanged("NogOpenstaandDefinitief")
            End If
            If m_nogOpenstaandNietDefinitief <> newTotaalOpenstaandNietDefinitief - newTotaalBetaling Then
                m_nogOpenstaandNietDefinitief = newTotaalOpenstaandNietDefinitief - newTotaalBetaling
                NotifyPropertyChanged("NogOpenstaandNietDefinitief")
            End If
        End Sub

        ''' <summary>
        ''' The creditor number is taken from the mutation's first payment; with no payments it
        ''' stays -1. Each payment becomes a post loaded by its Betalingnr.
        ''' </summary>
        Private Sub BindSubadministratie(ByVal mutatienr As Integer)
            Dim mutatieBetalingen As BindingList(Of EbCrediteurBetaling) = EbCrediteurBetaling.GetByMutatienr(Context, mutatienr)
            m_posten.Clear()
            m_crediteurnr = -1
            For Each mb As EbCrediteurBetaling In mutatieBetalingen
                If m_crediteurnr = -1 Then
                    m_crediteurnr = mb.Crediteurnr
                End If
                Dim post As New EbOpenstaandepostCrediteur(Context, mb.Betalingnr)
                m_posten.Add(post)
            Next
        End Sub

#Region "SelectionPanel"

        ''' <summary>
        ''' Returns a new list holding all of lijst1, followed by each item of lijst2 whose key
        ''' matches nothing in lijst1. voegItemToe becomes True on a match, and that item is then
        ''' skipped. Keys are compared only against lijst1, so two matching items within lijst2 are
        ''' both added. E.g. keys A,B merged with B,C give A,B,C, keeping lijst1's B object.
        ''' </summary>
        Private Shared Function MergeBetalingen(ByVal lijst1 As BindingList(Of EbOpenstaandepostCrediteur), ByVal lijst2 As BindingList(Of EbOpenstaandepostCrediteur)) As BindingList(Of EbOpenstaandepostCrediteur)
            Dim result As New BindingList(Of EbOpenstaandepostCrediteur)
            For Each item In lijst1
                result.Add(item)
            Next
            For Each item In lijst2
                Dim voegItemToe As Boolean = False
                For Each item1 In lijst1
                    If item1.EqualsKey(item) Then
                        voegItemToe = True
                    End If
                Next
                If Not voegItemToe Then
                    result.Add(item)
                End If
            Next
            Return result
        End Function

        Private Sub VervangBetalingen(ByVal openstaandeposten As BindingList(Of EbOpenstaandepostCrediteur))
            Dim result As New BindingList(Of EbOpenstaandepostCrediteur)
            ' Snapshot of the current posts that carry a non-zero payment, taken before m_posten
            ' is replaced.
            Dim betalingen As BindingList(Of EbOpenstaandepostCrediteur) = Me.Betalingen()
            ' Builds the new list in the order of openstaandeposten. Where a current paid post has
            ' the same key, that existing object is used instead, so its entered payment survives
            ' the reload. Paid posts whose key does not appear in openstaandeposten are dropped.
            For Each p In openstaandeposten
                Dim isBetaling As Boolean = False
                For Each b In betalingen
                    If b.EqualsKey(p) Then
                        result.Add(b)
                        isBetaling = True
                    End If
                Next
                If Not isBetaling Then
                    result.Add(p)
                End If
            Next
            ' The handler and RaiseListChangedEvents are set on the new list so the totals keep
            ' following it. Replacing the reference raises no ListChanged, so the final
            ' UpdateTellingen recounts for the swapped list.
            m_posten = result
            AddHandler m_posten.ListChanged, AddressOf PostVeranderd
            m_posten.RaiseListChangedEvents = True
            UpdateTellingen()
        End Sub

        Private Sub ChangePosten(ByVal posten As BindingList(Of EbOpenstaandepostCrediteur))
            VervangBetalingen(posten)
        End Sub

#End Region

        ''' <summary>
        ''' Returns posts with any non-zero BetalingNu, negative amounts included. The list itself
        ''' is new, but its items are the same objects as in Posten.
        ''' </summary>
        Public Function Betalingen() As BindingList(Of EbOpenstaandepostCrediteur)
            Dim result As New BindingList(Of EbOpenstaandepostCrediteur)
            For Each post In m_posten
                If post.BetalingNu <> 0 Then
                    result.Add(post)
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Writes one EbCrediteurBetaling for each paid post, always with Definitief False and the
        ''' post's InternFactuurnr as Factuurnr. The shared booking details come from the
        ''' parameters, and each record is saved over cn. Posts without a payment produce no record.
        ''' </summary>
        Public Sub SaveBetalingen(ByVal cn As ExtSqlConnection, ByVal mutatienr As Integer, ByVal dagboeknr As Integer, ByVal omschrijving As String, ByVal journaalnr As Integer, ByVal boekstuknr As Integer, ByVal boekingsdatum As Date)
            Dim posten = Betalingen()
            For Each post In posten
                Dim b As New EbCrediteurBetaling(Context) With {
                    .Mutatienr = mutatienr,
                    .Filiaalnr = post.Filiaalnr,
                    .Crediteurnr = post.Crediteurnr,
                    .Factuurnr = post.InternFactuurnr,
                    .Boekingsdatum = boekingsdatum,
                    .Dagboeknr = dagboeknr,
                    .Omschrijving = omschrijving,
                    .Journaalnr = journaalnr,
                    .Boekstuknr = boekstuknr,
                    .BedragBetaald = post.BetalingNu,
                    .Definitief = False}
                b.Save(cn)
            Next
        End Sub
#End Region

#Region "Openstaande posten ophalen"
        ''' <summary>
        ''' Queries by the current m_crediteurnr, so the creditor must already be set, either by the
        ''' constructor or from a mutation. Existing payments are kept through VervangBetalingen.
        ''' </summary>
        Public Sub GetOpenstaandePosten(ByVal definitief As Boolean)
            Dim posten As BindingList(Of EbOpenstaandepostCrediteur) = EbOpenstaandepostCrediteur.GetOpenstaandePosten(Context, m_crediteurnr, definitief)
            ChangePosten(posten)
        End Sub

        Public Sub GetAllePosten(ByVal datumVan As Date)
            Dim posten As BindingList(Of EbOpenstaandepostCrediteur) = EbOpenstaandepostCrediteur.GetAllePosten(Context, m_crediteurnr, datumVan)
            ChangePosten(posten)
        End Sub

        ''' <summary>
        ''' Unlike GetOpenstaandePosten, this keeps every current post and only appends new keys, so
        ''' nothing already in the list is removed.
        ''' </summary>
        Public Sub AddPosten(ByVal posten As BindingList(Of EbOpenstaandepostCrediteur))
            m_posten = MergeBetalingen(m_posten, posten)
            AddHandler m_posten.ListChanged, AddressOf PostVeranderd
            m_posten.RaiseListChangedEvents = True
            UpdateTellingen()
        End Sub
#End Region

#Region "Nulfactuur toevoegen"
        ''' <summary>
        ''' Creates and saves a definitief zero invoice for the current creditor, then reads it back
        ''' as an open post by its internal invoice number. Adding that post to Posten triggers a
        ''' recount. If the read-back finds no post, Nothing is returned and the saved invoice does
        ''' not appear in the list.
        ''' </summary>
        Public Function AddNulFactuur() As EbOpenstaandepostCrediteur
            Dim nulfactuur As EbCrediteurFactuur = EbCrediteurFactuur.CreateNulfactuur(Context, m_crediteurnr)
            nulfactuur.Definitief = True
            nulfactuur.Save()
            Dim betaling As EbOpenstaandepostCrediteur = EbOpenstaandepostCrediteur.GetPostByInternFactuurnr(Context, nulfactuur.InternFactuurnr)
            If betaling IsNot Nothing Then
                m_posten.Add(betaling)
                Return betaling
            Else
                Return Nothing
            End If
        End Function
#End Region

#Region "PropertyChanged"
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Takes the property name as a literal string, so the names passed in UpdateTellingen must
        ''' match the property names exactly.
        ''' </summary>
        Private Sub NotifyPropertyChanged(ByVal info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub
#End Region

    End Class
End Namespace
