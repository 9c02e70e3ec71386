' Represents one line of a journal entry: ledger, cost centre, date, description, invoice and
' document numbers, and debit and credit amounts. Most setters raise PropertyChanged only when the
' value actually changes. Assigning Grootboeknr looks up the ledger and, for a manual line, checks
' it against the parent entry's day book. For debtor or creditor ledgers it also clears the
' amounts and the cost centre. On those ledgers a subadministration can then be started or loaded,
' and its TotaalBetalingen changes are pushed into the debit or credit amount through an event
' handler. The validation helpers return True or throw EbException, so a failure shows up as an
' exception rather than as a False result.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports Prinevia.EasyCore.EasyBook
Imports Prinevia.QuickORM

Namespace EasyBook
	Public Class EbJournaalpostRegel
		Inherits EbObject
		Implements INotifyPropertyChanged

		''' <summary>
		''' When False, BindGrootboekRekening skips the day-book rules in MagDitGrootboeknr; either
		''' constructor sets it once.
		''' </summary>
		Private handmatigeRegel As Boolean = True
		''' <summary>
		''' Must be non-null with a Dagboek for manual lines, because MagDitGrootboeknr dereferences
		''' it on every Grootboeknr change.
		''' </summary>
		Private m_parentJournaalpost As EbJournaalpost = Nothing
		Private m_filiaalnr As Integer
		Private m_grootboeknr As Integer
		''' <summary>
		''' Instance field initializers run after the base constructor, so Context is already
		''' available here; the looked-up ledger replaces this object once Grootboeknr is assigned.
		''' </summary>
		Private m_grootboek As New EbGrootboek(Context)
		''' <summary>
		''' Placeholder shown until a ledger is bound.
		''' </summary>
		Private m_grootboekOmschrijving As String = "<>"
		Private m_mutatienr As Integer
		Private m_kostenplaatsnr As Integer
		''' <summary>
		''' Shown when no cost centre applies, and restored when a debtor or creditor ledger is
		''' chosen.
		''' </summary>
		Private m_kostenplaatsOmschrijving As String = "<n.v.t.>"
		''' <summary>
		''' Today's date with the time part stripped.
		''' </summary>
		Private m_mutatiedatum As Date = Date.Now.Date
		Private m_omschrijving As String
		Private m_factuurnr As Integer
		Private m_bedragDebet As Decimal
		Private m_bedragCredit As Decimal
		Private m_boekstuknr As Integer
		Private m_leverancier As Integer
		Private m_goederenOntvangstNr As Integer
		Private m_subadministratieDebiteuren As EbSubadministratieDebiteuren = Nothing
		Private m_subadministratieCrediteuren As EbSubadministratieCrediteuren = Nothing
		Private m_definitief As Boolean
		Private m_blokkade As Boolean

		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

		' ReSharper disable once ConvertToAutoProperty
		Public Property Filiaalnr As Integer
			Get
				Return m_filiaalnr
			End Get
			Set
				' The equality guard keeps listeners from getting events for unchanged values; the
				' other setters follow the same pattern.
				If m_filiaalnr <> value Then
					m_filiaalnr = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property Grootboeknr As Integer
			Get
				Return m_grootboeknr
			End Get
			Set
				If m_grootboeknr <> value Then
					' A subadministration with non-zero payments pins the ledger, because its
					' total drives the line's amount through SubadministratieChanged. A zero
					' total, or no subadministration, lets the change through.
					If (m_grootboek IsNot Nothing AndAlso m_grootboek.IsDebiteuren AndAlso m_subadministratieDebiteuren IsNot Nothing AndAlso m_subadministratieDebiteuren.TotaalBetalingen <> 0) _
					Or (m_grootboek IsNot Nothing AndAlso m_grootboek.IsCrediteuren AndAlso m_subadministratieCrediteuren IsNot Nothing AndAlso m_subadministratieCrediteuren.TotaalBetalingen <> 0) Then
						Throw New EbException(EbExceptionCode.SubadministratieAanwezig, "Het grootboek kan niet gewijzigd worden omdat er een subadministratie gevuld is.")
					End If

					' Throws when the number is unknown or the day-book rules forbid it; otherwise
					' returns the ledger.
					Dim grootboek As EbGrootboek = BindGrootboekRekening(value)

					If grootboek IsNot Nothing Then
						' Debtor and creditor lines take their amount from the subadministration,
						' so manual amounts and the cost centre are cleared; these direct field
						' writes raise no events of their own.
						If grootboek.IsCrediteuren Or grootboek.IsDebiteuren Then
							m_bedragCredit = 0
							m_bedragDebet = 0
							m_kostenplaatsnr = 0
							m_kostenplaatsOmschrijving = "<n.v.t.>"
						End If
						' The number is notified before m_grootboek is swapped, so a handler
						' reacting to Grootboeknr still sees the previous Grootboek and
						' description.
						m_grootboeknr = value
						NotifyPropertyChanged()
						m_grootboek = grootboek

						NotifyPropertyChanged(NameOf(Grootboek))

						m_grootboekOmschrijving = grootboek.Omschrijving
						NotifyPropertyChanged(NameOf(GrootboekOmschrijving))
					End If
				End If
			End Set
		End Property

		Public ReadOnly Property Grootboek As EbGrootboek
			Get
				Return m_grootboek
			End Get
		End Property

		Public ReadOnly Property GrootboekOmschrijving As String
			Get
				Return m_grootboekOmschrijving
			End Get
		End Property

		Public Property Mutatienr As Integer
			Get
				Return m_mutatienr
			End Get
			Set
				If m_mutatienr <> value Then
					m_mutatienr = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property Kostenplaatsnr As Integer
			Get
				Return m_kostenplaatsnr
			End Get
			Set
				' IsValidKostenplaats returns True or throws, so an unknown cost centre is
				' rejected only when the current ledger requires one; otherwise it is accepted and
				' gets an empty description.
				If m_kostenplaatsnr <> value AndAlso IsValidKostenplaats(value) Then
					m_kostenplaatsnr = value
					' Runs before the notifications so listeners read the new description.
					BindKostenplaatsOmschrijving()
					NotifyPropertyChanged()
					NotifyPropertyChanged(NameOf(KostenplaatsOmschrijving))
				End If
			End Set
		End Property


		Public ReadOnly Property KostenplaatsOmschrijving As String
			Get
				Return m_kostenplaatsOmschrijving
			End Get
		End Property

		Public Property Mutatiedatum As Date
			Get
				Return m_mutatiedatum
			End Get
			Set
				If m_mutatiedatum <> value Then
					m_mutatiedatum = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property


		Public Property Omschrijving As String
			Get
				Return m_omschrijving
			End Get
			Set
				' VB string comparison treats Nothing like an empty string, so changing Nothing to
				' an empty string raises no event.
				If m_omschrijving <> value Then
					m_omschrijving = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		' ReSharper disable once ConvertToAutoProperty
		Public Property Factuurnr As Integer
			Get
				Return m_factuurnr
			End Get
			Set
				If m_factuurnr <> value Then
					m_factuurnr = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property BedragDebet As Decimal
			Get
				Return m_bedragDebet
			End Get
			Set
				If m_bedragDebet <> value Then
					m_bedragDebet = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property BedragCredit As Decimal
			Get
				Return m_bedragCredit
			End Get
			Set
				If m_bedragCredit <> value Then
					m_bedragCredit = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property Boekstuknr As Integer
			Get
				Return m_boekstuknr
			End Get
			Set
				' Only a new value is validated. Assigning 0 while the field is already 0 is
				' ignored, but a change to 0 or to a negative number throws StuknummerNietGeldig.
				If m_boekstuknr <> value AndAlso IsValidStuknummer(value) Then
					m_boekstuknr = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public Property Leverancier As Integer
			Get
				Return m_leverancier
			End Get
			Set
				If m_leverancier <> value Then
					m_leverancier = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property


		Public Property GoederenOntvangstNr As Integer
			Get
				Return m_goederenOntvangstNr
			End Get
			Set
				If m_goederenOntvangstNr <> value Then
					m_goederenOntvangstNr = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		Public ReadOnly Property SubadministratieDebiteuren As EbSubadministratieDebiteuren
			Get
				' Throws instead of returning Nothing when the bound ledger is not the debtor
				' ledger, so callers must check Grootboek.IsDebiteuren first.
				If m_grootboek IsNot Nothing AndAlso m_grootboek.IsDebiteuren Then
					Return m_subadministratieDebiteuren
				Else
					Throw New EbException(EbExceptionCode.SubadministratieDebiteurenAlleenBijGrootboekDebiteuren, "Deze propertie is alleen bruikbaar bij het grootboek debiteuren.")
				End If
			End Get
		End Property

		Public ReadOnly Property SubadministratieCrediteuren As EbSubadministratieCrediteuren
			Get
				' Same guard as above, for the creditor ledger.
				If m_grootboek IsNot Nothing AndAlso m_grootboek.IsCrediteuren Then
					Return m_subadministratieCrediteuren
				Else
					Throw New EbException(EbExceptionCode.SubadministratieCrediteurenAlleenBijGrootboekCrediteuren, "Deze propertie is alleen bruikbaar bij het grootboek crediteuren.")
				End If
			End Get
		End Property

		Public Property Definitief As Boolean
			Get
				Return m_definitief
			End Get
			Set
				If m_definitief <> value Then
					m_definitief = value
					NotifyPropertyChanged()
				End If
			End Set
		End Property

		' ReSharper disable once ConvertToAutoProperty
		Public Property Blokkade As Boolean
			Get
				Return m_blokkade
			End Get
			Set
				' Unlike the other setters, this one raises no PropertyChanged.
				m_blokkade = value
			End Set
		End Property

		''' <summary>
		''' Creates an empty line whose ledger, amounts and numbers stay at their defaults until
		''' set.
		''' </summary>
		Public Sub New(context As EbContext, journaalpost As EbJournaalpost, handmatig As Boolean)
			MyBase.new(context)
			m_parentJournaalpost = journaalpost
			handmatigeRegel = handmatig
		End Sub

		Public Sub New(context As EbContext, dr As DataRow, journaalpost As EbJournaalpost, handmatig As Boolean)
			MyBase.new(context)
			m_parentJournaalpost = journaalpost
			handmatigeRegel = handmatig
			' Runs after the parent and the manual flag are stored, because the Grootboeknr
			' assignment inside it needs both.
			FillByDatarow(dr)
		End Sub

		Private Sub FillByDatarow(dr As DataRow)
			' A missing row leaves the line as the first constructor would build it.
			If dr Is Nothing Then Exit Sub
			' Each value goes through its property setter, so loading raises PropertyChanged for
			' every changed field and applies the setters' validation.
			Filiaalnr = dr.Item("Filiaalnr")
			' Grootboeknr comes before Kostenplaatsnr so the cost-centre check uses the loaded
			' ledger. It also comes before the amounts, so clearing them for a debtor or creditor
			' ledger does not wipe the stored values.
			Grootboeknr = dr.Item("Grootboeknr")
			Mutatienr = dr.Item("Mutatienr")
			Kostenplaatsnr = dr.Item("Kostenplaatsnr")
			Mutatiedatum = dr.Item("Mutatiedatum")
			Omschrijving = dr.Item("Omschrijving")
			Factuurnr = dr.Item("Factuurnr")
			BedragDebet = dr.Item("BedragDebet")
			BedragCredit = dr.Item("BedragCredit")
			' A stored 0 is accepted because it equals the default and is never validated; a
			' stored negative number throws.
			Boekstuknr = dr.Item("Boekstuknr")
			Leverancier = dr.Item("Leverancier")
			GoederenOntvangstNr = dr.Item("GoederenOntvangstNr")
			Definitief = dr.Item("Definitief")
		End Sub


		''' <summary>
		''' Mirrors the subadministration total into the line: a debtor total becomes the debit
		''' amount with credit zero, and a creditor total becomes the credit amount with debit zero.
		''' For example, debtor payments of 250.00 give BedragDebet 250.00 and BedragCredit 0. The
		''' fields are written directly, so listeners receive only the subadministration property
		''' name, not BedragDebet or BedragCredit.
		''' </summary>
		Private Sub SubadministratieChanged(sender As Object, e As PropertyChangedEventArgs)
			If TypeOf sender Is EbSubadministratieDebiteuren Then
				If e.PropertyName = NameOf(EbSubadministratieDebiteuren.TotaalBetalingen) Then
					m_bedragCredit = 0
					m_bedragDebet = CType(sender, EbSubadministratieDebiteuren).TotaalBetalingen
					NotifyPropertyChanged(NameOf(SubadministratieDebiteuren))
				End If
			Else
				If TypeOf sender Is EbSubadministratieCrediteuren AndAlso e.PropertyName = NameOf(EbSubadministratieDebiteuren.TotaalBetalingen) Then
					m_bedragCredit = CType(sender, EbSubadministratieCrediteuren).TotaalBetalingen
					m_bedragDebet = 0
					NotifyPropertyChanged(NameOf(SubadministratieCrediteuren))
				End If
			End If
		End Sub

		''' <summary>
		''' Subscribes SubadministratieChanged to whichever subadministrations exist; it is called
		''' right after one is created.
		''' </summary>
		Private Sub AddHandlersSubadministratie()
			If m_subadministratieDebiteuren IsNot Nothing Then
				AddHandler m_subadministratieDebiteuren.PropertyChanged, AddressOf SubadministratieChanged
			End If
			If m_subadministratieCrediteuren IsNot Nothing Then
				AddHandler m_subadministratieCrediteuren.PropertyChanged, AddressOf SubadministratieChanged
			End If
		End Sub

		''' <summary>
		''' Returns True or throws. Purchase and sales day books may not post to the debtor or
		''' creditor ledger, and every other day book may not post to its own ledger.
		''' </summary>
		Private Function MagDitGrootboeknr(grootboek As EbGrootboek) As Boolean
			Dim mag = True
			If EbDagboek.DagboekIsInkoopboek(Context, m_parentJournaalpost.Dagboek.Dagboeknr) _
				Or EbDagboek.DagboekIsVerkoopboek(Context, m_parentJournaalpost.Dagboek.Dagboeknr) Then
				If grootboek.IsCrediteuren Or grootboek.IsDebiteuren Then
					Throw New EbException(EbExceptionCode.GrootboekDebiteurenEnCrediteurenMogenNietBijInkoopboekOfVerkoopBoek,
										  "Grootboek debiteuren of crediteuren mogen niet gekozen worden in het inkoopboek of verkoopboek.")
				End If
			Else
				'niet verkoopboek of inkoopboek; mag niet hetzelfde zijn als dat van dagboek
				If m_parentJournaalpost.Dagboek.Grootboeknr = grootboek.Grootboeknr Then
					Throw New EbException(EbExceptionCode.GrootboekMagNietHetzelfdeZijnAlsGrootboekVanDagboek,
										  "Er mag niet geboekt worden op het grootboek wat aan het dagboek gekoppeld is.")
				End If
			End If
			Return mag
		End Function


		''' <summary>
		''' Throws GrootboekBestaatNiet for an unknown number; the day-book rules are applied only
		''' to manual lines.
		''' </summary>
		Private Function BindGrootboekRekening(grootboeknr As Integer) As EbGrootboek
			Dim grootboek As EbGrootboek = EbGrootboek.GetById(Context, grootboeknr)
			If grootboek Is Nothing Then
				Throw New EbException(EbExceptionCode.GrootboekBestaatNiet, "Grootboeknummer bestaat niet.")
			End If

			If Not handmatigeRegel OrElse MagDitGrootboeknr(grootboek) Then
				Return grootboek
			End If
			Return Nothing


		End Function

		''' <summary>
		''' An unknown cost-centre number gives an empty description rather than the placeholder.
		''' </summary>
		Private Sub BindKostenplaatsOmschrijving()
			Dim kostenplaats = EbKostenplaats.GetById(Context, m_kostenplaatsnr)
			If kostenplaats Is Nothing Then
				m_kostenplaatsOmschrijving = ""
			Else
				m_kostenplaatsOmschrijving = kostenplaats.Omschrijving
			End If
		End Sub

		Private Shared Function IsValidMutatiedatum(mutatiedatum As Date) As Boolean
			If IsDate(mutatiedatum) Then
				Return True
			Else
				Throw New EbException(EbExceptionCode.MutatiedatumNietGeldig, "De mutatiedatum is niet geldig.")
			End If
		End Function

		''' <summary>
		''' Only positive numbers pass; 0 or a negative number throws.
		''' </summary>
		Private Shared Function IsValidStuknummer(boekstuknr As Integer) As Boolean
			If boekstuknr > 0 Then
				Return True
			Else
				Throw New EbException(EbExceptionCode.StuknummerNietGeldig, "Het stuknummer is niet geldig.")
			End If
		End Function

		Private Function IsValidGrootboeknummer(grootboeknr As Integer) As Boolean
			If EbGrootboek.Exists(Context, grootboeknr) Then
				Return True
			Else
				Throw New EbException(EbExceptionCode.GrootboeknummerBestaatNiet, "Het grootboeknummer bestaat niet.")
			End If
		End Function


		Private Function IsValidKostenplaats(kostenplaatsnr As Integer) As Boolean
			' The existence check matters only when the bound ledger requires a cost centre; with
			' no ledger, or one where it is optional, any number passes.
			If m_grootboek IsNot Nothing AndAlso (m_grootboek.KostenplaatsVerplicht And (Not EbKostenplaats.Exists(Context, kostenplaatsnr))) Then
				Throw New EbException(EbExceptionCode.KostenplaatsBestaatNiet, "De kostenplaats bestaat niet.")
			End If
			Return True
		End Function

		''' <summary>
		''' Allowed only on the debtor ledger. Creates a new subadministration for the given debtor,
		''' passing -1 in the mutation-number slot, and subscribes to its changes.
		''' </summary>
		Public Sub StartDebiteurenSubadministratie(debiteurnr As Integer)
			If m_grootboek IsNot Nothing AndAlso m_grootboek.IsDebiteuren Then
				m_subadministratieDebiteuren = New EbSubadministratieDebiteuren(Context, debiteurnr, -1)
				AddHandlersSubadministratie()
			Else
				Throw New EbException(EbExceptionCode.SubadministratieDebiteurenAlleenBijGrootboekDebiteuren, "De subadministratie debiteuren kan alleen gestart worden bij het grootboek debiteuren.")
			End If
		End Sub

		''' <summary>
		''' Loads by mutation number instead, passing -1 in the debtor slot.
		''' </summary>
		Public Sub GetDebiteurenSubadministratie(mutatienr As Integer)
			If m_grootboek IsNot Nothing AndAlso m_grootboek.IsDebiteuren Then
				m_subadministratieDebiteuren = New EbSubadministratieDebiteuren(Context, -1, mutatienr)
				AddHandlersSubadministratie()
			Else
				Throw New EbException(EbExceptionCode.SubadministratieDebiteurenAlleenBijGrootboekDebiteuren, "De subadministratie debiteuren kan alleen opgehaald worden bij het grootboek debiteuren.")
			End If
		End Sub

		''' <summary>
		''' Creditor counterpart of StartDebiteurenSubadministratie, allowed only on the creditor
		''' ledger.
		''' </summary>
		Public Sub StartSubadministratieCrediteuren(crediteurnr As Integer)
			If m_grootboek IsNot Nothing AndAlso m_grootboek.IsCrediteuren Then
				m_subadministratieCrediteuren = New EbSubadministratieCrediteuren(Context, crediteurnr, -1)
				AddHandlersSubadministratie()
			Else
				Throw New EbException(EbExceptionCode.SubadministratieCrediteurenAlleenBijGrootboekCrediteuren, "De subadministratie crediteuren kan alleen gestart worden bij het grootboek crediteuren.")
			End If
		End Sub

		''' <summary>
		''' Creditor counterpart of GetDebiteurenSubadministratie.
		''' </summary>
		Public Sub GetCrediteurenSubadministratie(mutatienr As Integer)
			If m_grootboek IsNot Nothing AndAlso m_grootboek.IsCrediteuren Then
				m_subadministratieCrediteuren = New EbSubadministratieCrediteuren(Context, -1, mutatienr)
				AddHandlersSubadministratie()
			Else
				Throw New EbException(EbExceptionCode.SubadministratieCrediteurenAlleenBijGrootboekCrediteuren, "De subadministratie crediteuren kan alleen opgehaald worden bij het grootboek crediteuren.")
			End If
		End Sub

		''' <summary>
		''' Each check returns True or throws, so this returns True or raises the first failing
		''' EbException, checking date, then document number, then ledger, then cost centre. Unlike
		''' the Boekstuknr setter, it also rejects the default 0.
		''' </summary>
		Public Function IsValid() As Boolean
			Dim valid As Boolean = True
			If Not IsValidMutatiedatum(m_mutatiedatum) Then
				valid = False
			End If

			If Not IsValidStuknummer(m_boekstuknr) Then
				valid = False
			End If

			If Not IsValidGrootboeknummer(m_grootboeknr) Then
				valid = False
			End If

			If Not IsValidKostenplaats(m_kostenplaatsnr) Then
				valid = False
			End If
			Return valid

		End Function

		''' <summary>
		''' CallerMemberName supplies the calling property's name when none is passed, so setters
		''' can call this without arguments.
		''' </summary>
		Private Sub NotifyPropertyChanged(<CallerMemberName> Optional ByVal info As String = Nothing)
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
		End Sub

	End Class
End Namespace
