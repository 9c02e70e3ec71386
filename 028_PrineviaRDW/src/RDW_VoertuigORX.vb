Imports Prinevia.QuickORM
''' <summary>
''' Plain value holder: every setter stores its value as given, except the two date setters, which
''' drop the time of day.
''' </summary>
Public Class RDW_VoertuigORX

  Public Property Chassisnummer As String

  Private datumEersteToelatingField As Date
  Public Property DatumEersteToelating As Date
    Get
      Return Me.datumEersteToelatingField
    End Get
    Set(value As Date)
      ' Truncated to the date alone. A default Date stays the "no date" marker.
      If value <> Nothing Then
        ' A value at 14:30 on some day is stored as midnight of that day, so later comparisons on
        ' this date ignore the time.
        datumEersteToelatingField = value.Date
      Else
        datumEersteToelatingField = Nothing
      End If
    End Set
  End Property
  Private rDWVoertuigStatusBeginDatumField As Date
  Public Property RDWVoertuigStatusBeginDatum As Date
    Get
      Return Me.rDWVoertuigStatusBeginDatumField
    End Get
    Set(value As Date)
      ' Same rule as DatumEersteToelating: the default Date stays as is and any other value loses
      ' its time part.
      If value <> Nothing Then
        rDWVoertuigStatusBeginDatumField = value.Date
      Else
        rDWVoertuigStatusBeginDatumField = Nothing
      End If
    End Set
  End Property
  ''' <summary>
  ''' Holds the full date and time, so the date part is kept here as well.
  ''' </summary>
  Private rDWVoertuigStatusBeginTijdField As Date

  ''' <summary>
  ''' Unlike the two date properties, this is stored untouched so the time of day survives.
  ''' </summary>
  Public Property RDWVoertuigStatusBeginTijd As Date
    Get
      Return Me.rDWVoertuigStatusBeginTijdField
    End Get
    Set(value As Date)
      Me.rDWVoertuigStatusBeginTijdField = value
    End Set
  End Property
  ''' <summary>
  ''' Free text with no checking; it stays Nothing until something is assigned.
  ''' </summary>
  Private rDWVoertuigStatusField As String

  Public Property RDWVoertuigStatus() As String
    Get
      Return Me.rDWVoertuigStatusField
    End Get
    Set(value As String)
      Me.rDWVoertuigStatusField = value
    End Set
  End Property
  ''' <summary>
  ''' Starts as NVT, so an unset record reads as NVT.
  ''' </summary>
  Private soortMeldendeInstantieField As RDW_SoortMeldendeInstantie = RDW_SoortMeldendeInstantie.NVT

  Public Property SoortMeldendeInstantie() As RDW_SoortMeldendeInstantie
    Get
      Return Me.soortMeldendeInstantieField
    End Get
    Set(value As RDW_SoortMeldendeInstantie)
      Me.soortMeldendeInstantieField = value
    End Set
  End Property
  Private meldendeInstantieField As String

  Public Property MeldendeInstantie() As String
    Get
      Return Me.meldendeInstantieField
    End Get
    Set(value As String)
      Me.meldendeInstantieField = value
    End Set
  End Property
  ''' <summary>
  ''' Stored exactly as given, with no format or length check.
  ''' </summary>
  Private transactiecodeExportField As String

  Public Property TransactiecodeExport() As String
    Get
      Return Me.transactiecodeExportField
    End Get
    Set(value As String)
      Me.transactiecodeExportField = value
    End Set
  End Property

End Class
