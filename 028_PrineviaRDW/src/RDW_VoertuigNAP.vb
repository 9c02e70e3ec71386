''' <summary>
''' Holds basic vehicle data: make, model, variant, construction year, fuel code, odometer kind and
''' entry method, plus two dates. Both date setters pass a set value through
''' GenericFunctions.FixZuluBugRDW and then drop the time of day, so those dates read back at
''' midnight. Nothing is stored as is.
''' </summary>
Public Class RDW_VoertuigNAP

  Private m_merk As String
  Private m_model As String
  Private m_uitvoering As String
  Private m_datumEersteInschrijving As Date
  Private m_bouwjaar As String
  Private m_brandstofcode As RDW_Brandstofcode
  Private m_datumVervalAPK As Date

  Public Property Merk As String
    Get
      Return m_merk
    End Get
    Set(value As String)
      m_merk = value
    End Set
  End Property

  Public Property Model As String
    Get
      Return m_model
    End Get
    Set(value As String)
      m_model = value
    End Set
  End Property

  Public Property Uitvoering As String
    Get
      Return m_uitvoering
    End Get
    Set(value As String)
      m_uitvoering = value
    End Set
  End Property

  Public Property DatumEersteInschrijving As Date
    Get
      Return m_datumEersteInschrijving
    End Get
    Set(datum As Date)
      ' The correction runs on the full timestamp, and only its result is truncated to a date.
      If datum <> Nothing Then
        m_datumEersteInschrijving = GenericFunctions.FixZuluBugRDW(datum).Date
      Else
        m_datumEersteInschrijving = Nothing
      End If
    End Set
  End Property

  Public Property Bouwjaar As String
    Get
      Return m_bouwjaar
    End Get
    Set(value As String)
      m_bouwjaar = value
    End Set
  End Property

  Public Property brandstofcode As RDW_Brandstofcode
    Get
      Return m_brandstofcode
    End Get
    Set(value As RDW_Brandstofcode)
      m_brandstofcode = value
    End Set
  End Property

  Public Property DatumVervalAPK As Date
    Get
      Return m_datumVervalAPK
    End Get
    Set(datum As Date)
      ' Same handling as DatumEersteInschrijving, so the two dates are normalised alike.
      If datum <> Nothing Then
        m_datumVervalAPK = GenericFunctions.FixZuluBugRDW(datum).Date
      Else
        m_datumVervalAPK = Nothing
      End If
    End Set
  End Property

  ''' <summary>
  ''' Starts as Onbekend until a value is assigned.
  ''' </summary>
  Private m_tellersoort As RDW_Tellersoort = RDW_Tellersoort.Onbekend
  Public Property Tellersoort As RDW_Tellersoort
    Get
      Return m_tellersoort
    End Get
    Set(btw As RDW_Tellersoort)
      m_tellersoort = btw
    End Set
  End Property

  ''' <summary>
  ''' Free text, stored unchanged.
  ''' </summary>
  Private m_wijzeInvoer As String
  Public Property WijzeInvoer As String
    Get
      Return m_wijzeInvoer
    End Get
    Set(btw As String)
      m_wijzeInvoer = btw
    End Set
  End Property

End Class
