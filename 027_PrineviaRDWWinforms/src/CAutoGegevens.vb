Imports System.ComponentModel

''' <summary>The active vehicle of the services screen; the plate, meldcode and odometer fields bind to it.</summary>
Public Class CAutoGegevens
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Each member takes its value from the matching RDW_TellerstandEenheid member, so casting
    ''' between the two enums keeps the unit; Mijlen corresponds to Miles.
    ''' </summary>
    Public Enum ETellersoorten
        Kilometers = RDW_TellerstandEenheid.Kilometer
        Mijlen = RDW_TellerstandEenheid.Miles
    End Enum

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' The strings start as "", so the getters return "" rather than Nothing until a caller sets
    ''' Nothing; Clear restores "".
    ''' </summary>
    Private m_Kenteken As String = "", m_Chassisnr As String = "", m_Meldcode As String = "", m_Duplicaatcode As String = ""
    Private m_Tellerstand As Integer
    Private m_Tellersoort As RDW_TellerstandEenheid = RDW_TellerstandEenheid.Kilometer

    ''' <summary>
    ''' The plain auto-properties raise no PropertyChanged when set, so bound controls only see them
    ''' after Clear's reset event.
    ''' </summary>
    Public Property TellerRegistratieDatum As Date?
    Public Property DatumEersteToelating As Date
    Public Property Brandstofcode As RDW_Brandstofcode = RDW_Brandstofcode.B
    Public Property Gewichtsklasse As RDW_IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht
    Public Property Voertuigsoort As ApkGebrekVoertuigsoort
    Public Property RedenNietUitlezenVerbruik As RDW_RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT
    Public Property NoDataSharing As Boolean

    Public Property Kenteken As String
        Get
            Return m_Kenteken
        End Get
        Set(value As String)
            Wijzig(m_Kenteken, value, NameOf(Kenteken))
        End Set
    End Property

    Public Property Chassisnr As String
        Get
            Return m_Chassisnr
        End Get
        Set(value As String)
            Wijzig(m_Chassisnr, value, NameOf(Chassisnr))
        End Set
    End Property

    Public Property Meldcode As String
        Get
            Return m_Meldcode
        End Get
        Set(value As String)
            Wijzig(m_Meldcode, value, NameOf(Meldcode))
        End Set
    End Property

    Public Property Duplicaatcode As String
        Get
            Return m_Duplicaatcode
        End Get
        Set(value As String)
            Wijzig(m_Duplicaatcode, value, NameOf(Duplicaatcode))
        End Set
    End Property

    Public Property Tellerstand As Integer
        Get
            Return m_Tellerstand
        End Get
        Set(value As Integer)
            Wijzig(m_Tellerstand, value, NameOf(Tellerstand))
        End Set
    End Property

    Public Property Tellersoort As RDW_TellerstandEenheid
        Get
            Return m_Tellersoort
        End Get
        Set(value As RDW_TellerstandEenheid)
            Wijzig(m_Tellersoort, value, NameOf(Tellersoort))
        End Set
    End Property

    ''' <summary>
    ''' The date is set first and raises no event. The unit is set next and the reading last, so a
    ''' handler reacting to Tellerstand already sees the new date and unit. Passing the current
    ''' reading again raises nothing for Tellerstand.
    ''' </summary>
    Public Sub SetTeller(tellerstand As Integer, tellersoort As RDW_TellerstandEenheid, registratieDatum As Date?)
        TellerRegistratieDatum = registratieDatum
        Me.Tellersoort = tellersoort
        Me.Tellerstand = tellerstand
    End Sub

    ''' <summary>
    ''' Fields are written directly instead of through Wijzig, so no per-property events fire during
    ''' the reset. The single event with an empty property name then tells listeners that every
    ''' property may have changed.
    ''' </summary>
    Public Sub Clear()
        m_Kenteken = "" : m_Chassisnr = "" : m_Meldcode = "" : m_Duplicaatcode = ""
        m_Tellerstand = 0 : m_Tellersoort = RDW_TellerstandEenheid.Kilometer
        TellerRegistratieDatum = Nothing : DatumEersteToelating = Nothing : Voertuigsoort = Nothing : NoDataSharing = False
        Brandstofcode = RDW_Brandstofcode.B : Gewichtsklasse = RDW_IndicatieLichtZwaar.Licht : RedenNietUitlezenVerbruik = RDW_RedenNietUitlezenVerbruik.NVT
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(""))
    End Sub

    ''' <summary>
    ''' Shared setter for the notifying properties. It stores the value and raises PropertyChanged
    ''' with the given name only when the value really differs. For example, Tellerstand 1200 set to
    ''' 1200 does nothing, while 1250 stores the value and raises "Tellerstand".
    ''' </summary>
    Private Sub Wijzig(Of T)(ByRef veld As T, waarde As T, naam As String)
        ' This resolves to Object.Equals(Object, Object), so strings compare by value and Nothing
        ' versus "" counts as a change.
        If Equals(veld, waarde) Then Return
        veld = waarde
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(naam))
    End Sub
End Class
