' Holds one planning appointment, optionally with a recurrence rule, and selects the appointments
' that fall on a given day. GetOpDag calls GetOpDagFromDb, which runs the stored query for a date,
' branch and user and turns each returned DataRow into an object through the DataRow constructor.
' GetOpDag then keeps every row whose vpa_HerhalingID is not positive. For recurring rows it tests
' the her_ fields against the requested date and keeps the row only if they match. The Fix helpers
' turn database nulls into fixed defaults, and the recurrence tests rely on those defaults.
Imports System.ComponentModel
Imports TorbeZo

Public Class BoPlanningAfspraak
#Region "AUTOPROGRAMMER SECTION"
    ''' <summary>
    ''' Key of the appointment. It is loaded straight from the row, so that column must not be
    ''' DBNull.
    ''' </summary>
    Public Property vpa_AfspraakID() As Integer
        Get
            Return _vpa_AfspraakID
        End Get
        Set(ByVal Value As Integer)
            If _vpa_AfspraakID <> Value Then
                _vpa_AfspraakID = Value
            End If

        End Set
    End Property
    Private _vpa_AfspraakID As Integer

    ''' <summary>
    ''' Stored as a Byte, exactly as the column delivers it. The constructor does not check for
    ''' DBNull here.
    ''' </summary>
    Public Property vpa_Afgehandeld() As Byte
        Get
            Return _vpa_Afgehandeld
        End Get
        Set(ByVal Value As Byte)
            If _vpa_Afgehandeld <> Value Then
                _vpa_Afgehandeld = Value
            End If

        End Set
    End Property
    Private _vpa_Afgehandeld As Byte

    Public Property vpa_Werkordernr() As Integer
        Get
            Return _vpa_Werkordernr
        End Get
        Set(ByVal Value As Integer)
            If _vpa_Werkordernr <> Value Then
                _vpa_Werkordernr = Value
            End If

        End Set
    End Property
    Private _vpa_Werkordernr As Integer

    ''' <summary>
    ''' The anchor for every recurrence test in GetOpDag. The day and week deltas, the month count,
    ''' the day of month and the month of year are all measured from this value, including its time
    ''' of day.
    ''' </summary>
    Public Property vpa_StartTijd() As DateTime
        Get
            Return _vpa_StartTijd
        End Get
        Set(ByVal Value As DateTime)
            If _vpa_StartTijd <> Value Then
                _vpa_StartTijd = Value
            End If

        End Set
    End Property
    Private _vpa_StartTijd As DateTime

    Public Property vpa_Tijdsduur() As Integer
        Get
            Return _vpa_Tijdsduur
        End Get
        Set(ByVal Value As Integer)
            If _vpa_Tijdsduur <> Value Then
                _vpa_Tijdsduur = Value
            End If

        End Set
    End Property
    Private _vpa_Tijdsduur As Integer

    ''' <summary>
    ''' Compared with Equals rather than &lt;&gt;. For DateTime both compare the tick value, so the
    ''' setter behaves like the others.
    ''' </summary>
    Public Property vpa_EindTijd() As DateTime
        Get
            Return _vpa_EindTijd
        End Get
        Set(ByVal Value As DateTime)
            If Not _vpa_EindTijd.Equals(Value) Then
                _vpa_EindTijd = Value
            End If

        End Set
    End Property
    Private _vpa_EindTijd As DateTime

    ''' <summary>
    ''' The shared String.Equals accepts Nothing on either side and compares ordinally, so setting
    ''' Nothing over Nothing is skipped and no exception is thrown.
    ''' </summary>
    Public Property vpa_OpmerkingAlgemeen() As String
        Get
            Return _vpa_OpmerkingAlgemeen
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_OpmerkingAlgemeen, Value) Then
                _vpa_OpmerkingAlgemeen = Value
            End If

        End Set
    End Property
    Private _vpa_OpmerkingAlgemeen As String

    Public Property vpa_OpmerkingMonteur() As String
        Get
            Return _vpa_OpmerkingMonteur
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_OpmerkingMonteur, Value) Then
                _vpa_OpmerkingMonteur = Value
            End If

        End Set
    End Property
    Private _vpa_OpmerkingMonteur As String

    Public Property vpa_Filiaalnr() As Integer
        Get
            Return _vpa_Filiaalnr
        End Get
        Set(ByVal Value As Integer)
            If _vpa_Filiaalnr <> Value Then
                _vpa_Filiaalnr = Value
            End If

        End Set
    End Property
    Private _vpa_Filiaalnr As Integer

    Public Property vpa_MonteurID() As Integer
        Get
            Return _vpa_MonteurID
        End Get
        Set(ByVal Value As Integer)
            If _vpa_MonteurID <> Value Then
                _vpa_MonteurID = Value
            End If

        End Set
    End Property
    Private _vpa_MonteurID As Integer

    Public Property vpa_MonteurNaam() As String
        Get
            Return _vpa_MonteurNaam
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_MonteurNaam, Value) Then
                _vpa_MonteurNaam = Value
            End If

        End Set
    End Property
    Private _vpa_MonteurNaam As String

    Public Property vpa_MonteurKleurCode() As String
        Get
            Return _vpa_MonteurKleurCode
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_MonteurKleurCode, Value) Then
                _vpa_MonteurKleurCode = Value
            End If

        End Set
    End Property
    Private _vpa_MonteurKleurCode As String

    Public Property vpa_IsMonteur() As Boolean
        Get
            Return _vpa_IsMonteur
        End Get
        Set(ByVal Value As Boolean)
            If _vpa_IsMonteur <> Value Then
                _vpa_IsMonteur = Value
            End If

        End Set
    End Property
    Private _vpa_IsMonteur As Boolean

    Public Property vpa_Kenteken() As String
        Get
            Return _vpa_Kenteken
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_Kenteken, Value) Then
                _vpa_Kenteken = Value
            End If

        End Set
    End Property
    Private _vpa_Kenteken As String

    Public Property vpa_Automerk() As String
        Get
            Return _vpa_Automerk
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_Automerk, Value) Then
                _vpa_Automerk = Value
            End If

        End Set
    End Property
    Private _vpa_Automerk As String

    Public Property vpa_Autotype() As String
        Get
            Return _vpa_Autotype
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_Autotype, Value) Then
                _vpa_Autotype = Value
            End If

        End Set
    End Property
    Private _vpa_Autotype As String

    Public Property vpa_AutoKleur() As String
        Get
            Return _vpa_AutoKleur
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_AutoKleur, Value) Then
                _vpa_AutoKleur = Value
            End If

        End Set
    End Property
    Private _vpa_AutoKleur As String

    Public Property vpa_Klantnaam() As String
        Get
            Return _vpa_Klantnaam
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_Klantnaam, Value) Then
                _vpa_Klantnaam = Value
            End If

        End Set
    End Property
    Private _vpa_Klantnaam As String

    ''' <summary>
    ''' Stays at DateTime.MinValue when the column is DBNull, because the constructor only assigns
    ''' this field for a non-null value.
    ''' </summary>
    Public Property vpa_Lock() As DateTime
        Get
            Return _vpa_Lock
        End Get
        Set(ByVal Value As DateTime)
            If Not _vpa_Lock.Equals(Value) Then
                _vpa_Lock = Value
            End If

        End Set
    End Property
    Private _vpa_Lock As DateTime

    ''' <summary>
    ''' GetOpDag treats any value greater than zero as a recurring appointment. Zero or a negative
    ''' value means the row is shown on the queried day without further tests.
    ''' </summary>
    Public Property vpa_HerhalingID() As Integer
        Get
            Return _vpa_HerhalingID
        End Get
        Set(ByVal Value As Integer)
            If _vpa_HerhalingID <> Value Then
                _vpa_HerhalingID = Value
            End If

        End Set
    End Property
    Private _vpa_HerhalingID As Integer

    ''' <summary>
    ''' The getter always returns a value, because the backing field is a plain Integer. A DBNull
    ''' column reaches it as -1 through FixInt.
    ''' </summary>
    Public Property vpa_ActiviteitID() As Integer?
        Get
            Return _vpa_ActiviteitID
        End Get
        Set(ByVal Value As Integer?)
            ' Nullable Equals compares both the presence and the value. When they differ, the
            ' stored Integer is taken from Value.Value.
            If Not _vpa_ActiviteitID.Equals(Value) Then
                _vpa_ActiviteitID = Value.Value
            End If

        End Set
    End Property
    Private _vpa_ActiviteitID As Integer

    Public Property vpa_ActiviteitNaam() As String
        Get
            Return _vpa_ActiviteitNaam
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_ActiviteitNaam, Value) Then
                _vpa_ActiviteitNaam = Value
            End If

        End Set
    End Property
    Private _vpa_ActiviteitNaam As String

    Public Property vpa_ActiviteitOmschrijving() As String
        Get
            Return _vpa_ActiviteitOmschrijving
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(_vpa_ActiviteitOmschrijving, Value) Then
                _vpa_ActiviteitOmschrijving = Value
            End If

        End Set
    End Property
    Private _vpa_ActiviteitOmschrijving As String

    Public Property vpa_ActiviteitAbsentie() As Boolean
        Get
            Return _vpa_ActiviteitAbsentie
        End Get
        Set(ByVal Value As Boolean)
            If Not _vpa_ActiviteitAbsentie.Equals(Value) Then
                _vpa_ActiviteitAbsentie = Value
            End If

        End Set
    End Property
    Private _vpa_ActiviteitAbsentie As Boolean


    ''' <summary>
    ''' The her_ properties are plain pass-throughs with no equality check. The constructor fills
    ''' them through the Fix helpers, so database nulls arrive as -1, False or DateTime.MinValue.
    ''' </summary>
    Public Property her_HerhaalID() As Integer
        Get
            Return m_her_HerhaalID
        End Get
        Set(value As Integer)
            m_her_HerhaalID = value
        End Set
    End Property
    Private m_her_HerhaalID As Integer

    ''' <summary>
    ''' Holds a ReoccurrenceMode number (1 to 4) that selects the branch in GetOpDag. Any other
    ''' value, including -1 from a null, matches no branch, so the row is dropped.
    ''' </summary>
    Public Property her_PerPeriode() As Integer
        Get
            Return m_her_PerPeriode
        End Get
        Set(value As Integer)
            m_her_PerPeriode = value
        End Set
    End Property
    Private m_her_PerPeriode As Integer

    ''' <summary>
    ''' The interval used as the Mod divisor in day, week and month mode, where a remainder of zero
    ''' is a match. For example, 2 means every second day, week or month.
    ''' </summary>
    Public Property her_Periode() As Integer
        Get
            Return m_her_Periode
        End Get
        Set(value As Integer)
            m_her_Periode = value
        End Set
    End Property
    Private m_her_Periode As Integer

    ''' <summary>
    ''' In week mode each day flag switches its own weekday on. In the nth-weekday month and year
    ''' modes, only the first set flag in Monday-to-Sunday order counts.
    ''' </summary>
    Public Property her_OpMaandag() As Boolean
        Get
            Return m_her_OpMaandag
        End Get
        Set(value As Boolean)
            m_her_OpMaandag = value
        End Set
    End Property
    Private m_her_OpMaandag As Boolean

    Public Property her_OpDinsdag() As Boolean
        Get
            Return m_her_OpDinsdag
        End Get
        Set(value As Boolean)
            m_her_OpDinsdag = value
        End Set
    End Property
    Private m_her_OpDinsdag As Boolean

    Public Property her_OpWoensdag() As Boolean
        Get
            Return m_her_OpWoensdag
        End Get
        Set(value As Boolean)
            m_her_OpWoensdag = value
        End Set
    End Property
    Private m_her_OpWoensdag As Boolean

    Public Property her_OpDonderdag() As Boolean
        Get
            Return m_her_OpDonderdag
        End Get
        Set(value As Boolean)
            m_her_OpDonderdag = value
        End Set
    End Property
    Private m_her_OpDonderdag As Boolean

    Public Property her_OpVrijdag() As Boolean
        Get
            Return m_her_OpVrijdag
        End Get
        Set(value As Boolean)
            m_her_OpVrijdag = value
        End Set
    End Property
    Private m_her_OpVrijdag As Boolean

    Public Property her_OpZaterdag() As Boolean
        Get
            Return m_her_OpZaterdag
        End Get
        Set(value As Boolean)
            m_her_OpZaterdag = value
        End Set
    End Property
    Private m_her_OpZaterdag As Boolean

    Public Property her_OpZondag() As Boolean
        Get
            Return m_her_OpZondag
        End Get
        Set(value As Boolean)
            m_her_OpZondag = value
        End Set
    End Property
    Private m_her_OpZondag As Boolean

    ''' <summary>
    ''' Holds a RecoccurenceIndicator number. 0 means the same calendar day as the start, and 1 to 5
    ''' pick the first to fourth or the last weekday of the month.
    ''' </summary>
    Public Property her_IedereZoveelste() As Integer
        Get
            Return m_her_IedereZoveelste
        End Get
        Set(value As Integer)
            m_her_IedereZoveelste = value
        End Set
    End Property
    Private m_her_IedereZoveelste As Integer

    ''' <summary>
    ''' A DBNull column arrives here as DateTime.MinValue through FixDate.
    ''' </summary>
    Public Property her_EindDatum() As Date
        Get
            Return m_her_EindDatum
        End Get
        Set(value As Date)
            m_her_EindDatum = value
        End Set
    End Property
    Private m_her_EindDatum As Date

#End Region

    ''' <summary>
    ''' Leaves every field at its type default, which gives 0, False, Nothing or DateTime.MinValue.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The numbers here are compared directly with her_PerPeriode. They must therefore stay in step
    ''' with what the database stores.
    ''' </summary>
    Public Enum ReoccurrenceMode
        Day = 1
        Week = 2
        Month = 3
        Year = 4
    End Enum

    ''' <summary>
    ''' ByNumber (0) selects a fixed day of the month. Values 1 to 5 select an nth weekday and are
    ''' cast back from her_IedereZoveelste in GetOpDag.
    ''' </summary>
    Public Enum RecoccurenceIndicator
        ByNumber = 0
        First = 1
        Second = 2
        Third = 3
        Fourth = 4
        Last = 5
    End Enum

    ''' <summary>
    ''' Every column name read here must exist in the row, because DataRow.Item throws on an unknown
    ''' name. The columns assigned directly rely on implicit conversion, so a DBNull in any of them
    ''' throws InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        _vpa_AfspraakID = dr.Item("vpa_AfspraakID")
        _vpa_Afgehandeld = dr.Item("vpa_Afgehandeld")
        _vpa_Werkordernr = dr.Item("vpa_Werkordernr")
        _vpa_StartTijd = dr.Item("vpa_StartTijd")
        _vpa_Tijdsduur = dr.Item("vpa_Tijdsduur")
        _vpa_EindTijd = dr.Item("vpa_EindTijd")
        _vpa_OpmerkingAlgemeen = dr.Item("vpa_OpmerkingAlgemeen")
        _vpa_OpmerkingMonteur = dr.Item("vpa_OpmerkingMonteur")
        _vpa_Filiaalnr = dr.Item("vpa_Filiaalnr")
        _vpa_MonteurID = dr.Item("vpa_MonteurID")
        _vpa_MonteurNaam = dr.Item("vpa_MonteurNaam")
        _vpa_MonteurKleurCode = dr.Item("vpa_MonteurKleurCode")
        _vpa_IsMonteur = dr.Item("vpa_IsMonteur")
        _vpa_Kenteken = dr.Item("vpa_Kenteken")
        _vpa_Automerk = dr.Item("vpa_Automerk")
        _vpa_Autotype = dr.Item("vpa_Autotype")
        _vpa_AutoKleur = dr.Item("vpa_AutoKleur")
        _vpa_Klantnaam = dr.Item("vpa_Klantnaam")
        ' Only this vpa_ timestamp is guarded against DBNull. When the column is null, the field
        ' keeps its MinValue default.
        If Not DBNull.Value.Equals(dr.Item("vpa_Lock")) Then _vpa_Lock = dr.Item("vpa_Lock")
        _vpa_HerhalingID = dr.Item("vpa_HerhalingID")
        ' The activity columns go through the Fix helpers. A row without an activity therefore
        ' gets -1, Nothing and False instead of throwing.
        _vpa_ActiviteitID = FixInt(dr.Item("vpa_ActiviteitID"))
        _vpa_ActiviteitNaam = FixString(dr.Item("vpa_ActiviteitNaam"))
        _vpa_ActiviteitOmschrijving = FixString(dr.Item("vpa_ActiviteitOmschrijving"))
        _vpa_ActiviteitAbsentie = FixBit(dr.Item("vpa_ActiviteitAbsentie"))

        ' All recurrence columns may be DBNull. They become -1 for the numbers, False for the day
        ' flags and DateTime.MinValue for the end date.
        m_her_HerhaalID = FixInt(dr.Item("her_HerhaalID"))
        m_her_PerPeriode = FixInt(dr.Item("her_PerPeriode"))
        m_her_Periode = FixInt(dr.Item("her_Periode"))
        m_her_OpMaandag = FixBit(dr.Item("her_OpMaandag"))
        m_her_OpDinsdag = FixBit(dr.Item("her_OpDinsdag"))
        m_her_OpWoensdag = FixBit(dr.Item("her_OpWoensdag"))
        m_her_OpDonderdag = FixBit(dr.Item("her_OpDonderdag"))
        m_her_OpVrijdag = FixBit(dr.Item("her_OpVrijdag"))
        m_her_OpZaterdag = FixBit(dr.Item("her_OpZaterdag"))
        m_her_OpZondag = FixBit(dr.Item("her_OpZondag"))
        m_her_IedereZoveelste = FixInt(dr.Item("her_IedereZoveelste"))
        m_her_EindDatum = FixDate(dr.Item("her_EindDatum"))
    End Sub

    ''' <summary>
    ''' Any value that is not DBNull is compared loosely with True. This comparison decides the
    ''' flag, and a null always gives False.
    ''' </summary>
    Private Shared Function FixBit(ByVal input As Object) As Boolean
        If Not DBNull.Value.Equals(input) Then
            Return input = True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returning Nothing from a DateTime function gives DateTime.MinValue, not a null reference.
    ''' </summary>
    Private Shared Function FixDate(ByVal input As Object) As DateTime
        If Not DBNull.Value.Equals(input) Then
            Return CDate(input)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' -1 is the null sentinel. In GetOpDag a -1 mode matches no branch, and a -1 indicator falls
    ''' to Case Else.
    ''' </summary>
    Private Shared Function FixInt(ByVal input As Object) As Integer
        If Not DBNull.Value.Equals(input) Then
            Return CInt(input)
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Returns a null reference for DBNull and converts anything else with CStr.
    ''' </summary>
    Private Shared Function FixString(ByVal input As Object) As String
        If Not DBNull.Value.Equals(input) Then
            Return CStr(input)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the appointments of one day. Each row from GetOpDagFromDb is either passed through
    ''' or tested against its recurrence rule. The order of the rows is kept, and a recurring row is
    ''' added at most once.
    ''' </summary>
    Public Shared Function GetOpDag(ByVal connectionString As String, ByVal datum As Date, ByVal filiaalnr As Integer, ByVal userid As Integer) As BindingList(Of BoPlanningAfspraak)
        Dim returnlist As New BindingList(Of BoPlanningAfspraak)
        Dim unFilteredReturnList = GetOpDagFromDb(connectionString, datum, filiaalnr, userid)
        For Each a In unFilteredReturnList
            If a.vpa_HerhalingID > 0 Then '#zaak is een herhalende zaak, alleen aonwezig als herhalingconfig klopt
                ' This is a TimeSpan that includes the time of day of both values. It is negative
                ' when datum lies before the start, and the Mod tests below are not restricted to
                ' either side.
                Dim deltadatum = datum - a.vpa_StartTijd
                Dim addZaak As Boolean = False
                ' Only modes 1 to 4 have a branch. For any other value addZaak stays False, so the
                ' recurring row is left out.
                Select Case a.her_PerPeriode
                    Case ReoccurrenceMode.Day
                        Dim daysDelta = deltadatum.TotalDays
                        ' Ceiling turns a part-day into a whole day count. For example, a start at
                        ' 09:00 and datum at 00:00 three days later gives 2.625, which becomes 3,
                        ' and with her_Periode 3 the remainder is 0. This is Double Mod, so a
                        ' period of 0 gives NaN and never matches.
                        Dim remainder As Double = Math.Ceiling(daysDelta) Mod a.her_Periode
                        If remainder = 0 Then
                            addZaak = True
                        End If
                    Case ReoccurrenceMode.Week
                        ' Counts whole weeks since the start. For example, 13.625 days becomes 14
                        ' and then 2 weeks, which with her_Periode 2 gives remainder 0. 7 days
                        ' becomes 1 week, remainder 1, and no match.
                        Dim weekDelta = Math.Floor(Math.Ceiling(deltadatum.TotalDays) / 7)
                        Dim remainder As Double = weekDelta Mod a.her_Periode

                        If remainder = 0 Then
                            ' Once the week is due, the weekday of datum selects its own flag.
                            ' More than one weekday per due week can therefore match.
                            Select Case datum.DayOfWeek
                                Case DayOfWeek.Monday
                                    addZaak = a.her_OpMaandag
                                Case DayOfWeek.Tuesday
                                    addZaak = a.her_OpDinsdag
                                Case DayOfWeek.Wednesday
                                    addZaak = a.her_OpWoensdag
                                Case DayOfWeek.Thursday
                                    addZaak = a.her_OpDonderdag
                                Case DayOfWeek.Friday
                                    addZaak = a.her_OpVrijdag
                                Case DayOfWeek.Saturday
                                    addZaak = a.her_OpZaterdag
                                Case DayOfWeek.Sunday
                                    addZaak = a.her_OpZondag

                            End Select
                        End If
                    Case ReoccurrenceMode.Month
                        Dim monthStart = a.vpa_StartTijd.Month
                        ' The month difference counts calendar months only, with days and times
                        ' ignored. For example, a start in March and datum the next January gives
                        ' 12+1-3=10, and with period 5 that is a match. Abs makes September of the
                        ' year before count as 6.
                        Dim monthDelta = Math.Abs((datum.Year - a.vpa_StartTijd.Year) * 12 + datum.Month - monthStart)
                        ' This is Integer Mod, so her_Periode must not be 0 here, or a
                        ' DivideByZeroException is thrown.
                        Dim remainder As Double = monthDelta Mod a.her_Periode
                        If remainder = 0 Then
                            If a.her_IedereZoveelste = RecoccurenceIndicator.ByNumber Then
                                ' Requires the same day number as the start. A start on the 31st
                                ' therefore only matches in months that have 31 days.
                                If datum.Day = a.vpa_StartTijd.Day Then
                                    addZaak = True
                                End If
                            Else
                                ' Picks a single weekday from the first set flag in
                                ' Monday-to-Sunday order. Monday is the default when no flag is
                                ' set.
                                Dim reoccurenceDayOfWeek As DayOfWeek
                                If a.her_OpMaandag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Monday
                                ElseIf a.her_OpDinsdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Tuesday
                                ElseIf a.her_OpWoensdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Wednesday
                                ElseIf a.her_OpDonderdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Thursday
                                ElseIf a.her_OpVrijdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Friday
                                ElseIf a.her_OpZaterdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Saturday
                                ElseIf a.her_OpZondag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Sunday
                                Else
                                    reoccurenceDayOfWeek = DayOfWeek.Monday
                                End If
                                ' Only a date on the chosen weekday is tested for its position in
                                ' the month.
                                If datum.DayOfWeek = reoccurenceDayOfWeek Then
                                    Dim rec = CType(a.her_IedereZoveelste, RecoccurenceIndicator)
                                    Select Case rec
                                        Case RecoccurenceIndicator.First
                                            ' The first such weekday of any month always falls
                                            ' within days 1 to 7.
                                            If datum.Day <= 7 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Second
                                            ' Steps back to the 1st of the month, then moves
                                            ' forward to the first day with the same weekday as
                                            ' datum. For example, when the 1st is a Friday and
                                            ' datum is a Wednesday, (3-5+7) Mod 7 = 5 gives the
                                            ' 6th. A Wednesday the 13th then differs by 7 and
                                            ' counts as second.
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            ' Because both days share a weekday, the difference is
                                            ' always 0, 7, 14, 21 or 28. This range therefore
                                            ' picks exactly the second occurrence.
                                            If datum.Day - firstDayWeekOfMonth.Day >= 7 AndAlso datum.Day - firstDayWeekOfMonth.Day < 14 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Third
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            ' A difference of 14 is the third occurrence of that
                                            ' weekday in the month.
                                            If datum.Day - firstDayWeekOfMonth.Day >= 14 AndAlso datum.Day - firstDayWeekOfMonth.Day < 21 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Fourth
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            ' A difference of 21 is the fourth occurrence. In a
                                            ' month with 28 to 31 days, that date can also satisfy
                                            ' Last.
                                            If datum.Day - firstDayWeekOfMonth.Day >= 21 AndAlso datum.Day - firstDayWeekOfMonth.Day < 28 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Last
                                            ' True when no later day of the same weekday fits in
                                            ' the month. For example, in a 30-day month day 25
                                            ' gives 5, which matches, and day 23 gives 7, which
                                            ' does not.
                                            Dim maxDaysOfMonth = DateTime.DaysInMonth(datum.Year, datum.Month)
                                            If maxDaysOfMonth - datum.Day < 7 Then
                                                addZaak = True
                                            End If
                                        ' Reached for a -1 indicator from a null, or any number
                                        ' above 5, and leaves the row out.
                                        Case Else

                                    End Select
                                End If

                            End If
                        End If
                    ' Year mode does not read her_Periode, so a matching date is accepted in every
                    ' year, including years before the start.
                    Case ReoccurrenceMode.Year
                        Select Case a.her_IedereZoveelste
                            Case RecoccurenceIndicator.ByNumber
                                ' Requires the same day and month as the start. A 29 February
                                ' start therefore only matches in leap years.
                                If datum.Day = a.vpa_StartTijd.Day AndAlso datum.Month = a.vpa_StartTijd.Month Then
                                    addZaak = True
                                End If
                            Case Else
                                ' Same weekday selection as in month mode: the first set flag
                                ' wins, with Monday as the default.
                                Dim reoccurenceDayOfWeek As DayOfWeek
                                If a.her_OpMaandag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Monday
                                ElseIf a.her_OpDinsdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Tuesday
                                ElseIf a.her_OpWoensdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Wednesday
                                ElseIf a.her_OpDonderdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Thursday
                                ElseIf a.her_OpVrijdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Friday
                                ElseIf a.her_OpZaterdag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Saturday
                                ElseIf a.her_OpZondag Then
                                    reoccurenceDayOfWeek = DayOfWeek.Sunday
                                Else
                                    reoccurenceDayOfWeek = DayOfWeek.Monday
                                End If
                                ' Narrows the month-mode test to the start month. The nth-weekday
                                ' checks below are the same as in month mode.
                                If datum.DayOfWeek = reoccurenceDayOfWeek AndAlso datum.Month = a.vpa_StartTijd.Month Then
                                    Dim rec = CType(a.her_IedereZoveelste, RecoccurenceIndicator)
                                    Select Case rec
                                        Case RecoccurenceIndicator.First
                                            ' First occurrence: the weekday falls within days 1 to
                                            ' 7.
                                            If datum.Day <= 7 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Second
                                            ' Second occurrence: a difference of 7 from the first
                                            ' same weekday of the month, found as in month mode.
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            If datum.Day - firstDayWeekOfMonth.Day >= 7 AndAlso datum.Day - firstDayWeekOfMonth.Day < 14 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Third
                                            ' Third occurrence: a difference of 14.
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            If datum.Day - firstDayWeekOfMonth.Day >= 14 AndAlso datum.Day - firstDayWeekOfMonth.Day < 21 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Fourth
                                            ' Fourth occurrence: a difference of 21.
                                            Dim firstDayWeekOfMonth = datum.AddDays(-datum.Day + 1)
                                            firstDayWeekOfMonth = firstDayWeekOfMonth.AddDays((CInt(datum.DayOfWeek) - CInt(firstDayWeekOfMonth.DayOfWeek) + 7) Mod 7)
                                            If datum.Day - firstDayWeekOfMonth.Day >= 21 AndAlso datum.Day - firstDayWeekOfMonth.Day < 28 Then
                                                addZaak = True
                                            End If
                                        Case RecoccurenceIndicator.Last
                                            ' Last occurrence: fewer than 7 days remain in the
                                            ' month after datum.
                                            Dim maxDaysOfMonth = DateTime.DaysInMonth(datum.Year, datum.Month)
                                            If maxDaysOfMonth - datum.Day < 7 Then
                                                addZaak = True
                                            End If
                                        Case Else

                                    End Select
                                End If
                        End Select

                End Select
                ' A recurring row is added only when one of the branches above set addZaak.
                If addZaak Then returnlist.Add(a)
            Else
                ' Rows without a positive vpa_HerhalingID are trusted to belong to datum as the
                ' query returned them.
                returnlist.Add(a)
            End If
        Next
        Return returnlist
    End Function

    ''' <summary>
    ''' Runs GetPlanningAfsprakenOpDag with the date, branch number and user id, and returns one
    ''' object per returned row. The result is unfiltered, and GetOpDag applies the recurrence rules
    ''' afterwards.
    ''' </summary>
    Private Shared Function GetOpDagFromDb(ByVal connectionString As String, ByVal datum As Date, ByVal filiaalnr As Integer, ByVal userid As Integer) As BindingList(Of BoPlanningAfspraak)
        Dim returnlist As New BindingList(Of BoPlanningAfspraak)
        Dim sqlCommand As New SolveNorCommand("GetPlanningAfsprakenOpDag", True) With {.ConnectionString = connectionString}
        sqlCommand.AddSqlParameter("@datum", datum)
        sqlCommand.AddSqlParameter("@filiaalnr", filiaalnr)
        sqlCommand.AddSqlParameter("@userid", userid)
        Dim dt = sqlCommand.GetDataTable()
        ' Each row goes through the DataRow constructor. A row with a null in a directly read
        ' column therefore aborts the whole load with an exception.
        For Each dr As DataRow In dt.Rows
            Dim a = New BoPlanningAfspraak(dr)
            returnlist.Add(a)
        Next
        Return returnlist
    End Function


End Class
