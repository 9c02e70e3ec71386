' Holds request and response data for three queries: opvragenBedrijfsvoorraadbewijs,
' opvragenVrijwaringsbewijs and opvragenWokstatus. Each outer class owns one aanvraagClass and one
' antwoordClass, and both are created together with the object. A caller fills Aanvraag, and the
' response values go on Antwoord, including a PDF byte array for the first two queries and a list
' of raw fields in AlleVelden. The classes only hold data. Every Kenteken setter normalizes the
' plate in the same way, so request and response plates compare equal whatever spacing or case was
' given.
Imports System
Imports Microsoft.VisualBasic


Public Class dataORX_opvragenBedrijfsvoorraadbewijs

	''' <summary>
	''' Created eagerly, so Aanvraag and Antwoord can be used at once; the setters can still replace
	''' them, even with Nothing.
	''' </summary>
	Private m_aanvraag As New aanvraagClass
	Private m_antwoord As New antwoordClass

	Public Property Aanvraag() As aanvraagClass
		Get
			Return m_aanvraag
		End Get
		Set(ByVal Value As aanvraagClass)
			m_aanvraag = Value
		End Set
	End Property

	Public Property Antwoord() As antwoordClass
		Get
			Return m_antwoord
		End Get
		Set(ByVal Value As antwoordClass)
			m_antwoord = Value
		End Set
	End Property

	''' <summary>
	''' Request fields; only Kenteken changes its input before storing it.
	''' </summary>
	Public Class aanvraagClass
		Private m_rDCNummer As String
		Private m_rDWBedrijfsnummer As String
		Private m_kenteken As String

		Public Property RDCNummer() As String
			Get
				Return m_rDCNummer
			End Get
			Set(ByVal Value As String)
				m_rDCNummer = Value
			End Set
		End Property

		Public Property RDWBedrijfsnummer() As String
			Get
				Return m_rDWBedrijfsnummer
			End Get
			Set(ByVal Value As String)
				m_rDWBedrijfsnummer = Value
			End Set
		End Property

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Uppercases the plate and removes spaces and dashes, so "ab-12 cd" becomes
					' "AB12CD". In VB a string compared with <> to Nothing treats "" like Nothing,
					' so an empty string also goes to the Else branch.
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					' Stores "" instead of Nothing, so once the plate is set the getter never
					' returns Nothing.
					m_kenteken = ""
				End If
			End Set
		End Property

		''' <summary>
		''' Stored as given, with none of the normalization Kenteken applies.
		''' </summary>
		Private _Referentieidhen As String
		Public Property Referentieidhen As String
			Get
				Return _Referentieidhen
			End Get
			Set(ByVal value As String)
				_Referentieidhen = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Response fields; RegistratiedatumMelding keeps only the date part, while
	''' RegistratietijdMelding keeps the full value.
	''' </summary>
	Public Class antwoordClass
		Private m_rDCNummer As String
		Private m_rDWBedrijfsnummer As String
		Private m_rDWMelding As String
		Private m_bedrijfsnaam As String
        ''' <summary>
        ''' The getter returns this same array, so changes made through it alter the stored PDF
        ''' bytes.
        ''' </summary>
        Private m_bedrijfsvoorraadbewijsPdf As Byte()
        Private m_registratiedatumMelding As DateTime
		Private m_registratietijdMelding As DateTime
		Private m_toelichtingBedrijfsvoorraadbewijs As String
		Private m_transactiecodeMelding As String
		Private m_vestigingsplaatsBedrijf As String
		Private m_kenteken As String
		''' <summary>
		''' Starts as an empty list, so callers can add entries without a Nothing check until the
		''' setter replaces it.
		''' </summary>
		Private m_alleVelden As New List(Of Prinevia.Generic.PropertyList)

		Public Property RDCNummer() As String
			Get
				Return m_rDCNummer
			End Get
			Set(ByVal Value As String)
				m_rDCNummer = Value
			End Set
		End Property

		Public Property RDWBedrijfsnummer() As String
			Get
				Return m_rDWBedrijfsnummer
			End Get
			Set(ByVal Value As String)
				m_rDWBedrijfsnummer = Value
			End Set
		End Property

		Public Property RDWMelding() As String
			Get
				Return m_rDWMelding
			End Get
			Set(ByVal Value As String)
				m_rDWMelding = Value
			End Set
		End Property

		Public Property Bedrijfsnaam() As String
			Get
				Return m_bedrijfsnaam
			End Get
			Set(ByVal Value As String)
				m_bedrijfsnaam = Value
			End Set
		End Property

		Public Property BedrijfsvoorraadbewijsPdf() As Byte()
			Get
				Return m_bedrijfsvoorraadbewijsPdf
			End Get
			Set(ByVal Value As Byte())
				m_bedrijfsvoorraadbewijsPdf = Value
			End Set
		End Property

		Public Property RegistratiedatumMelding() As DateTime
			Get
				Return m_registratiedatumMelding
			End Get
			Set(ByVal Value As DateTime)
				If Value <> Nothing Then
					' Comparing a DateTime with Nothing means comparing it with DateTime.MinValue.
					' Any other value is cut to midnight, so a moment at 14:30 is stored as 00:00
					' of that same day.
					m_registratiedatumMelding = Value.Date
				Else
					' Reached only for DateTime.MinValue, which is stored as it is.
					m_registratiedatumMelding = Nothing
				End If
			End Set
		End Property
		Public Property RegistratietijdMelding() As DateTime
			Get
				Return m_registratietijdMelding
			End Get
			Set(ByVal Value As DateTime)
				' Stored unchanged, with the date part included.
				m_registratietijdMelding = Value
			End Set
		End Property

		Public Property ToelichtingBedrijfsvoorraadbewijs() As String
			Get
				Return m_toelichtingBedrijfsvoorraadbewijs
			End Get
			Set(ByVal Value As String)
				m_toelichtingBedrijfsvoorraadbewijs = Value
			End Set
		End Property

		Public Property TransactiecodeMelding() As String
			Get
				Return m_transactiecodeMelding
			End Get
			Set(ByVal Value As String)
				m_transactiecodeMelding = Value
			End Set
		End Property

		Public Property VestigingsplaatsBedrijf() As String
			Get
				Return m_vestigingsplaatsBedrijf
			End Get
			Set(ByVal Value As String)
				m_vestigingsplaatsBedrijf = Value
			End Set
		End Property

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Same normalization as the request Kenteken, so the plate in the response can
					' be compared directly with the one that was sent.
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					m_kenteken = ""
				End If
			End Set
		End Property

		Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
			Get
				Return m_alleVelden
			End Get
			Set(ByVal Value As List(Of Prinevia.Generic.PropertyList))
				m_alleVelden = Value
			End Set
		End Property

	End Class

End Class

''' <summary>
''' Same structure as dataORX_opvragenBedrijfsvoorraadbewijs, with the PDF and explanation fields
''' named after Vrijwaringsbewijs.
''' </summary>
Public Class dataORX_opvragenVrijwaringsbewijs

	''' <summary>
	''' Created eagerly, like the parts of the other query classes.
	''' </summary>
	Private m_aanvraag As New aanvraagClass
	Private m_antwoord As New antwoordClass

	Public Property Aanvraag() As aanvraagClass
		Get
			Return m_aanvraag
		End Get
		Set(ByVal Value As aanvraagClass)
			m_aanvraag = Value
		End Set
	End Property

	Public Property Antwoord() As antwoordClass
		Get
			Return m_antwoord
		End Get
		Set(ByVal Value As antwoordClass)
			m_antwoord = Value
		End Set
	End Property

	Public Class aanvraagClass
		Private m_rDCNummer As String
		Private m_rDWBedrijfsnummer As String
		Private m_kenteken As String

		Public Property RDCNummer() As String
			Get
				Return m_rDCNummer
			End Get
			Set(ByVal Value As String)
				m_rDCNummer = Value
			End Set
		End Property

		Public Property RDWBedrijfsnummer() As String
			Get
				Return m_rDWBedrijfsnummer
			End Get
			Set(ByVal Value As String)
				m_rDWBedrijfsnummer = Value
			End Set
		End Property

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Uppercases the plate and removes spaces and dashes; Nothing and "" both end
					' up as "".
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					m_kenteken = ""
				End If
			End Set
		End Property

		Private _Referentieidhen As String
		Public Property Referentieidhen As String
			Get
				Return _Referentieidhen
			End Get
			Set(ByVal value As String)
				_Referentieidhen = value
			End Set
		End Property
	End Class

	Public Class antwoordClass
		Private m_rDCNummer As String
		Private m_rDWBedrijfsnummer As String
		Private m_rDWMelding As String
		Private m_bedrijfsnaam As String
        ''' <summary>
        ''' The getter returns this same array, not a copy.
        ''' </summary>
        Private m_vrijwaringsbewijsPdf As Byte()
        Private m_registratiedatumMelding As DateTime
		Private m_registratietijdMelding As DateTime
		Private m_toelichtingVrijwaringsbewijs As String
		Private m_transactiecodeMelding As String
		Private m_vestigingsplaatsBedrijf As String
		Private m_kenteken As String
		''' <summary>
		''' Starts empty, so adding entries needs no Nothing check.
		''' </summary>
		Private m_alleVelden As New List(Of Prinevia.Generic.PropertyList)

		Public Property RDCNummer() As String
			Get
				Return m_rDCNummer
			End Get
			Set(ByVal Value As String)
				m_rDCNummer = Value
			End Set
		End Property

		Public Property RDWBedrijfsnummer() As String
			Get
				Return m_rDWBedrijfsnummer
			End Get
			Set(ByVal Value As String)
				m_rDWBedrijfsnummer = Value
			End Set
		End Property

		Public Property RDWMelding() As String
			Get
				Return m_rDWMelding
			End Get
			Set(ByVal Value As String)
				m_rDWMelding = Value
			End Set
		End Property

		Public Property Bedrijfsnaam() As String
			Get
				Return m_bedrijfsnaam
			End Get
			Set(ByVal Value As String)
				m_bedrijfsnaam = Value
			End Set
		End Property

		Public Property VrijwaringsbewijsPdf() As Byte()
			Get
				Return m_vrijwaringsbewijsPdf
			End Get
			Set(ByVal Value As Byte())
				m_vrijwaringsbewijsPdf = Value
			End Set
		End Property

		Public Property RegistratiedatumMelding() As DateTime
			Get
				Return m_registratiedatumMelding
			End Get
			Set(ByVal Value As DateTime)
				If Value <> Nothing Then
					' Keeps only the date part; DateTime.MinValue takes the Else branch and stays
					' MinValue.
					m_registratiedatumMelding = Value.Date
				Else
					m_registratiedatumMelding = Nothing
				End If
			End Set
		End Property

		Public Property RegistratietijdMelding() As DateTime
			Get
				Return m_registratietijdMelding
			End Get
			Set(ByVal Value As DateTime)
				m_registratietijdMelding = Value
			End Set
		End Property

		Public Property ToelichtingVrijwaringsbewijs() As String
			Get
				Return m_toelichtingVrijwaringsbewijs
			End Get
			Set(ByVal Value As String)
				m_toelichtingVrijwaringsbewijs = Value
			End Set
		End Property

		Public Property TransactiecodeMelding() As String
			Get
				Return m_transactiecodeMelding
			End Get
			Set(ByVal Value As String)
				m_transactiecodeMelding = Value
			End Set
		End Property

		Public Property VestigingsplaatsBedrijf() As String
			Get
				Return m_vestigingsplaatsBedrijf
			End Get
			Set(ByVal Value As String)
				m_vestigingsplaatsBedrijf = Value
			End Set
		End Property

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Same normalization as the request plate, so the two can be compared
					' directly.
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					m_kenteken = ""
				End If
			End Set
		End Property

		Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
			Get
				Return m_alleVelden
			End Get
			Set(ByVal Value As List(Of Prinevia.Generic.PropertyList))
				m_alleVelden = Value
			End Set
		End Property

	End Class

End Class

''' <summary>
''' The Wokstatus variant: the request carries only Kenteken, and the response holds a RDW_Wokstatus
''' value plus the plate and the raw fields.
''' </summary>
Public Class dataORX_opvragenWokstatus

	Private m_aanvraag As New aanvraagClass
	Private m_antwoord As New antwoordClass

	Public Property Aanvraag() As aanvraagClass
		Get
			Return m_aanvraag
		End Get
		Set(ByVal Value As aanvraagClass)
			m_aanvraag = Value
		End Set
	End Property

	Public Property Antwoord() As antwoordClass
		Get
			Return m_antwoord
		End Get
		Set(ByVal Value As antwoordClass)
			m_antwoord = Value
		End Set
	End Property

	Public Class aanvraagClass
		Private m_kenteken As String

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Uppercases the plate and removes spaces and dashes, so "ab 12-cd" becomes
					' "AB12CD"; an empty or Nothing plate becomes "".
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					m_kenteken = ""
				End If
			End Set
		End Property
	End Class

	Public Class antwoordClass

		''' <summary>
		''' Starts as RDW_Wokstatus.N, which the getter returns until a value is set.
		''' </summary>
		Private m_wokstatus As RDW_Wokstatus = RDW_Wokstatus.N
		Private m_kenteken As String
		Private m_alleVelden As New List(Of Prinevia.Generic.PropertyList)

		Public Property Wokstatus() As RDW_Wokstatus
			Get
				Return m_wokstatus
			End Get
			Set(ByVal Value As RDW_Wokstatus)
				m_wokstatus = Value
			End Set
		End Property

		Public Property Kenteken() As String
			Get
				Return m_kenteken
			End Get
			Set(ByVal Value As String)
				' Kenteken direct uppercase en zonder spaties struren
				If Value <> Nothing Then
					' Same normalization as the request plate, so response and request plates
					' match when they name the same vehicle.
					m_kenteken = Value.ToUpper().Replace(" ", "").Replace("-", "")
				Else
					m_kenteken = ""
				End If
			End Set
		End Property

		''' <summary>
		''' Starts as an empty list; the setter can replace it, even with Nothing.
		''' </summary>
		Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
			Get
				Return m_alleVelden
			End Get
			Set(ByVal Value As List(Of Prinevia.Generic.PropertyList))
				m_alleVelden = Value
			End Set
		End Property

	End Class

End Class
