''' <summary>
''' Holds extended vehicle registration data as a plain property bag. Masses, wheelbase, cylinder
''' count and coupling distance are kept as unparsed strings exactly as set, so any number format or
''' unit is the caller's. Only the first-admission date is normalised when written.
''' </summary>
Public Class RDW_UitgebreideVoertuiggegevens
  Private m_inrichtingsOmschrijving As String
  Public Property InrichtingsOmschrijving As String
    Get
      Return m_inrichtingsOmschrijving
    End Get
    Set(value As String)
      m_inrichtingsOmschrijving = value
    End Set
  End Property
  Public Property VerlengdeCabineIndicator As String
  Private m_cilinders As String
  Public Property Cilinders As String
    Get
      Return m_cilinders
    End Get
    Set(value As String)
      m_cilinders = value
    End Set
  End Property
  ''' <summary>
  ''' Both soot filter fields are free text, and nothing ties the explanation to the obligation
  ''' value.
  ''' </summary>
  Public Property RoetfilterVerplicht As String
  Public Property RoetfilterToelichting As String
  Private m_wielbasis As String
  Public Property Wielbasis() As String
    Get
      Return m_wielbasis
    End Get
    Set(ByVal value As String)
      m_wielbasis = value
    End Set
  End Property
  ''' <summary>
  ''' Stored as text without validation, so comparing two masses requires parsing them first.
  ''' </summary>
  Private m_maximumMassaVoertuig As String
  Public Property MaximumMassaVoertuig As String
    Get
      Return m_maximumMassaVoertuig
    End Get
    Set(btw As String)
      m_maximumMassaVoertuig = btw
    End Set
  End Property
  Private m_afstandHartKoppelingEnVoorzijdeVoertuig As String
  Public Property AfstandHartKoppelingEnVoorzijdeVoertuig As String
    Get
      Return m_afstandHartKoppelingEnVoorzijdeVoertuig
    End Get
    Set(btw As String)
      m_afstandHartKoppelingEnVoorzijdeVoertuig = btw
    End Set
  End Property
  Private m_eEGVoertuigCategorie As String
  Public Property EEGVoertuigCategorie As String
    Get
      Return m_eEGVoertuigCategorie
    End Get
    Set(btw As String)
      m_eEGVoertuigCategorie = btw
    End Set
  End Property
  ''' <summary>
  ''' Starts as Geen until a value is assigned.
  ''' </summary>
  Private m_eEGVoertuigUitvoeringToevoeging As RDW_EEGVoertuigCategorieToevoeging = RDW_EEGVoertuigCategorieToevoeging.Geen
  Public Property EEGVoertuigUitvoeringToevoeging As RDW_EEGVoertuigCategorieToevoeging
    Get
      Return m_eEGVoertuigUitvoeringToevoeging
    End Get
    Set(btw As RDW_EEGVoertuigCategorieToevoeging)
      m_eEGVoertuigUitvoeringToevoeging = btw
    End Set
  End Property
  Private m_datumEersteToelating As Date = Nothing
  Public Property DatumEersteToelating As Date
    Get
      Return m_datumEersteToelating
    End Get
    Set(datum As Date)
      ' A set date loses its time of day, so 2015-03-04 14:30 is stored as 2015-03-04 00:00.
      ' Nothing, the default Date, passes through unchanged.
      If datum <> Nothing Then
        m_datumEersteToelating = datum.Date
      Else
        m_datumEersteToelating = Nothing
      End If
    End Set
  End Property
  Private m_maximumMassaVoertuigTechnisch As String
  Public Property MaximumMassaVoertuigTechnisch As String
    Get
      Return m_maximumMassaVoertuigTechnisch
    End Get
    Set(btw As String)
      m_maximumMassaVoertuigTechnisch = btw
    End Set
  End Property
  Private m_massaBedrijfsklaar As String
  Public Property MassaBedrijfsklaar As String
    Get
      Return m_massaBedrijfsklaar
    End Get
    Set(btw As String)
      m_massaBedrijfsklaar = btw
    End Set
  End Property
  Private m_massaLeegVoertuig As String
  Public Property MassaLeegVoertuig As String
    Get
      Return m_massaLeegVoertuig
    End Get
    Set(btw As String)
      m_massaLeegVoertuig = btw
    End Set
  End Property
End Class
