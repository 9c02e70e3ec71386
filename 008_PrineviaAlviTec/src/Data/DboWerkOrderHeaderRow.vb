Option Explicit On
Option Strict On


Namespace Data
  ''' <summary>
  ''' Maps one workshop order header row. Each property reads and writes the column whose name is
  ''' passed as a string, so the property name, the column-name strings and the database column must
  ''' be renamed together.
  ''' </summary>
  <System.Serializable()> Public Class DboWerkOrderHeaderRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboWerkOrderHeaderRow)
    ''' <summary>
    ''' All setters follow one pattern: read the current value, and write and notify only when it
    ''' differs. Assigning the value already held writes nothing and raises no change notification.
    ''' </summary>
    Public Property woh_Filiaalnr() As Integer
      Get
        ' Option Strict On means this Return compiles only if GetIntegerValue already yields an
        ' Integer, so no hidden conversion happens in this getter. The same holds for every typed
        ' Get call below.
        Return MyBase.GetIntegerValue("woh_Filiaalnr")
      End Get
      Set(ByVal value As Integer)
        ' The comparison goes through the same getter as the property, so it sees whatever
        ' GetIntegerValue returns for the stored column, not a separately cached copy.
        If MyBase.GetIntegerValue("woh_Filiaalnr") <> value Then
          ' The write happens only inside the If. A caller that assigns 12 to a row already
          ' holding 12 leaves the column untouched, and nothing downstream sees an edit.
          MyBase.SetIntegerValue("woh_Filiaalnr", value)
          ' The name passed here is the property name. Listeners matching on it rely on it staying
          ' equal to the property name.
          MyBase.NotifyPropertyChanged("woh_Filiaalnr")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Each property touches only its own column name. Properties can therefore be assigned in any
    ''' order, and setting one never changes another column.
    ''' </summary>
    Public Property woh_Ordernr() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_Ordernr")
      End Get
      Set(ByVal value As Integer)
        ' Integer comparison is exact. With 1001 stored, assigning 1001 skips the block, while
        ' assigning 1002 writes the column and then raises one notification.
        If MyBase.GetIntegerValue("woh_Ordernr") <> value Then
          MyBase.SetIntegerValue("woh_Ordernr", value)
          ' The notification comes after the write, so a listener that reads woh_Ordernr in its
          ' handler already gets the new value. Swapping these two calls would hand it the old
          ' one.
          MyBase.NotifyPropertyChanged("woh_Ordernr")
        End If
      End Set
    End Property
    Public Property woh_Kenteken() As String
      Get
        ' Whatever GetStringValue returns for an empty column is what callers see here, and it is
        ' also what the setter's comparison works against.
        Return MyBase.GetStringValue("woh_Kenteken")
      End Get
      Set(ByVal value As String)
        ' In Visual Basic, <> on strings treats Nothing and "" as equal. Changing the value
        ' between the two is therefore skipped, and no notification is raised.
        If MyBase.GetStringValue("woh_Kenteken") <> value Then
          ' This property does no trimming and no length check. The string goes to SetStringValue
          ' exactly as the caller passed it.
          MyBase.SetStringValue("woh_Kenteken", value)
          MyBase.NotifyPropertyChanged("woh_Kenteken")
        End If
      End Set
    End Property
    Public Property woh_Automerk() As String
      Get
        Return MyBase.GetStringValue("woh_Automerk")
      End Get
      Set(ByVal value As String)
        ' String <> follows the Option Compare setting, which this file does not set. Under
        ' Binary, a case-only change such as "ab" to "AB" is written and notified. Under Text it
        ' is skipped.
        If MyBase.GetStringValue("woh_Automerk") <> value Then
          MyBase.SetStringValue("woh_Automerk", value)
          MyBase.NotifyPropertyChanged("woh_Automerk")
        End If
      End Set
    End Property
    Public Property woh_Autotype() As String
      Get
        Return MyBase.GetStringValue("woh_Autotype")
      End Get
      Set(ByVal value As String)
        ' Trailing spaces still count as a difference. "A4" and "A4 " are unequal strings, so that
        ' change is written.
        If MyBase.GetStringValue("woh_Autotype") <> value Then
          MyBase.SetStringValue("woh_Autotype", value)
          MyBase.NotifyPropertyChanged("woh_Autotype")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Stored as Integer. Values above 2,147,483,647 cannot be held.
    ''' </summary>
    Public Property woh_KMStand() As Integer
      Get
        ' A reading such as 250000 fits easily. Anything wider than Integer fails where the caller
        ' converts it to the setter's parameter, not inside this property.
        Return MyBase.GetIntegerValue("woh_KMStand")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_KMStand") <> value Then
          MyBase.SetIntegerValue("woh_KMStand", value)
          MyBase.NotifyPropertyChanged("woh_KMStand")
        End If
      End Set
    End Property
    Public Property woh_Chassisnummer() As String
      Get
        Return MyBase.GetStringValue("woh_Chassisnummer")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Chassisnummer") <> value Then
          ' A change handler that assigns the same value back to this property stops at the If and
          ' raises no second notification. That guard is what keeps such a handler from looping.
          MyBase.SetStringValue("woh_Chassisnummer", value)
          MyBase.NotifyPropertyChanged("woh_Chassisnummer")
        End If
      End Set
    End Property
    Public Property woh_Klantnr() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_Klantnr")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_Klantnr") <> value Then
          ' The customer number is written as given. Nothing here checks it against the name,
          ' address or phone properties, which are stored independently.
          MyBase.SetIntegerValue("woh_Klantnr", value)
          MyBase.NotifyPropertyChanged("woh_Klantnr")
        End If
      End Set
    End Property
    Public Property woh_Klantnaam() As String
      Get
        Return MyBase.GetStringValue("woh_Klantnaam")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Klantnaam") <> value Then
          MyBase.SetStringValue("woh_Klantnaam", value)
          MyBase.NotifyPropertyChanged("woh_Klantnaam")
        End If
      End Set
    End Property
    Public Property woh_Straat() As String
      Get
        Return MyBase.GetStringValue("woh_Straat")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Straat") <> value Then
          ' Like every string setter here, this raises its notification only after SetStringValue
          ' has returned. If that call throws, no notification is raised.
          MyBase.SetStringValue("woh_Straat", value)
          MyBase.NotifyPropertyChanged("woh_Straat")
        End If
      End Set
    End Property
    Public Property woh_PC_Woonpl() As String
      Get
        Return MyBase.GetStringValue("woh_PC_Woonpl")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_PC_Woonpl") <> value Then
          ' The property name and the column-name strings are identical, underscores included.
          ' Keep all three occurrences in step when renaming.
          MyBase.SetStringValue("woh_PC_Woonpl", value)
          MyBase.NotifyPropertyChanged("woh_PC_Woonpl")
        End If
      End Set
    End Property
    Public Property woh_Telnr() As String
      Get
        Return MyBase.GetStringValue("woh_Telnr")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Telnr") <> value Then
          MyBase.SetStringValue("woh_Telnr", value)
          MyBase.NotifyPropertyChanged("woh_Telnr")
        End If
      End Set
    End Property
    Public Property woh_ReferentieKlant() As String
      Get
        Return MyBase.GetStringValue("woh_ReferentieKlant")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_ReferentieKlant") <> value Then
          ' Assigning Nothing where an empty string is stored, or the reverse, counts as no
          ' change. In that case SetStringValue is never called.
          MyBase.SetStringValue("woh_ReferentieKlant", value)
          MyBase.NotifyPropertyChanged("woh_ReferentieKlant")
        End If
      End Set
    End Property
    Public Property woh_Krediettermijn() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_Krediettermijn")
      End Get
      Set(ByVal value As Integer)
        ' Zero and negative numbers pass the comparison like any other Integer. No range check
        ' exists here beyond the type's own limits.
        If MyBase.GetIntegerValue("woh_Krediettermijn") <> value Then
          MyBase.SetIntegerValue("woh_Krediettermijn", value)
          MyBase.NotifyPropertyChanged("woh_Krediettermijn")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Decimal equality ignores scale, so 10.5 and 10.50 count as the same value. A change of scale
    ''' alone is not written.
    ''' </summary>
    Public Property woh_Faktuurkorting() As Decimal
      Get
        Return MyBase.GetDecimalValue("woh_Faktuurkorting")
      End Get
      Set(ByVal value As Decimal)
        If MyBase.GetDecimalValue("woh_Faktuurkorting") <> value Then
          ' No rounding is applied before the write. A value such as 0.125 reaches SetDecimalValue
          ' unchanged, with all its digits.
          MyBase.SetDecimalValue("woh_Faktuurkorting", value)
          MyBase.NotifyPropertyChanged("woh_Faktuurkorting")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Date equality compares ticks only and ignores Kind. A value that differs only in Kind (local
    ''' versus UTC) is not written.
    ''' </summary>
    Public Property woh_Orderdatum() As Date
      Get
        Return MyBase.GetDateTimeValue("woh_Orderdatum")
      End Get
      Set(ByVal value As Date)
        ' The comparison uses ticks, and one millisecond is 10,000 ticks. Assigning the stored
        ' instant plus one millisecond is therefore a change and is written.
        If MyBase.GetDateTimeValue("woh_Orderdatum") <> value Then
          MyBase.SetDateTimeValue("woh_Orderdatum", value)
          MyBase.NotifyPropertyChanged("woh_Orderdatum")
        End If
      End Set
    End Property
    Public Property woh_LaatsteMutatiedatum() As Date
      Get
        Return MyBase.GetDateTimeValue("woh_LaatsteMutatiedatum")
      End Get
      Set(ByVal value As Date)
        ' No other setter in this class touches this column. Changing woh_Status or any other
        ' property leaves it as it was until it is assigned directly.
        If MyBase.GetDateTimeValue("woh_LaatsteMutatiedatum") <> value Then
          MyBase.SetDateTimeValue("woh_LaatsteMutatiedatum", value)
          MyBase.NotifyPropertyChanged("woh_LaatsteMutatiedatum")
        End If
      End Set
    End Property
    Public Property woh_TotaalbedragExclBtw() As Decimal
      Get
        Return MyBase.GetDecimalValue("woh_TotaalbedragExclBtw")
      End Get
      Set(ByVal value As Decimal)
        If MyBase.GetDecimalValue("woh_TotaalbedragExclBtw") <> value Then
          ' The total is stored as assigned. This class never recomputes it from
          ' woh_Faktuurkorting or any other column, so callers must keep it consistent themselves.
          MyBase.SetDecimalValue("woh_TotaalbedragExclBtw", value)
          MyBase.NotifyPropertyChanged("woh_TotaalbedragExclBtw")
        End If
      End Set
    End Property
    Public Property woh_Status() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_Status")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_Status") <> value Then
          ' Any Integer is accepted. This class keeps no list of allowed status codes.
          MyBase.SetIntegerValue("woh_Status", value)
          MyBase.NotifyPropertyChanged("woh_Status")
        End If
      End Set
    End Property
    Public Property woh_Verrichting1() As String
      Get
        Return MyBase.GetStringValue("woh_Verrichting1")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Verrichting1") <> value Then
          ' The three Verrichting columns are separate. Filling all three raises three
          ' notifications, one per property, each after its own write.
          MyBase.SetStringValue("woh_Verrichting1", value)
          MyBase.NotifyPropertyChanged("woh_Verrichting1")
        End If
      End Set
    End Property
    Public Property woh_Verrichting2() As String
      Get
        Return MyBase.GetStringValue("woh_Verrichting2")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Verrichting2") <> value Then
          MyBase.SetStringValue("woh_Verrichting2", value)
          MyBase.NotifyPropertyChanged("woh_Verrichting2")
        End If
      End Set
    End Property
    Public Property woh_Verrichting3() As String
      Get
        Return MyBase.GetStringValue("woh_Verrichting3")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_Verrichting3") <> value Then
          MyBase.SetStringValue("woh_Verrichting3", value)
          MyBase.NotifyPropertyChanged("woh_Verrichting3")
        End If
      End Set
    End Property
    Public Property woh_Monteurnr() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_Monteurnr")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_Monteurnr") <> value Then
          ' With 7 stored, assigning 7 is a no-op. Assigning 8 writes the column and notifies
          ' once.
          MyBase.SetIntegerValue("woh_Monteurnr", value)
          MyBase.NotifyPropertyChanged("woh_Monteurnr")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Boolean column. Whatever GetBooleanValue returns for an unset column is what gets compared
    ''' here.
    ''' </summary>
    Public Property woh_BTW_ber() As Boolean
      Get
        Return MyBase.GetBooleanValue("woh_BTW_ber")
      End Get
      Set(ByVal value As Boolean)
        If MyBase.GetBooleanValue("woh_BTW_ber") <> value Then
          ' Toggling from False to True writes and notifies. Assigning False twice in a row raises
          ' at most one notification, on the first assignment if the stored value was True.
          MyBase.SetBooleanValue("woh_BTW_ber", value)
          MyBase.NotifyPropertyChanged("woh_BTW_ber")
        End If
      End Set
    End Property
    Public Property woh_Passant() As Boolean
      Get
        Return MyBase.GetBooleanValue("woh_Passant")
      End Get
      Set(ByVal value As Boolean)
        If MyBase.GetBooleanValue("woh_Passant") <> value Then
          MyBase.SetBooleanValue("woh_Passant", value)
          MyBase.NotifyPropertyChanged("woh_Passant")
        End If
      End Set
    End Property
    Public Property woh_FaktInSerie() As Boolean
      Get
        Return MyBase.GetBooleanValue("woh_FaktInSerie")
      End Get
      Set(ByVal value As Boolean)
        If MyBase.GetBooleanValue("woh_FaktInSerie") <> value Then
          MyBase.SetBooleanValue("woh_FaktInSerie", value)
          MyBase.NotifyPropertyChanged("woh_FaktInSerie")
        End If
      End Set
    End Property
    Public Property woh_HBaseMerk() As String
      Get
        Return MyBase.GetStringValue("woh_HBaseMerk")
      End Get
      Set(ByVal value As String)
        If MyBase.GetStringValue("woh_HBaseMerk") <> value Then
          ' woh_HBaseMerk is a String while woh_HBaseType is an Integer. They go through different
          ' Get and Set helpers and different comparison rules.
          MyBase.SetStringValue("woh_HBaseMerk", value)
          MyBase.NotifyPropertyChanged("woh_HBaseMerk")
        End If
      End Set
    End Property
    Public Property woh_HBaseType() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_HBaseType")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_HBaseType") <> value Then
          MyBase.SetIntegerValue("woh_HBaseType", value)
          MyBase.NotifyPropertyChanged("woh_HBaseType")
        End If
      End Set
    End Property
    Public Property woh_PlanDatumTijd() As Date
      Get
        Return MyBase.GetDateTimeValue("woh_PlanDatumTijd")
      End Get
      Set(ByVal value As Date)
        If MyBase.GetDateTimeValue("woh_PlanDatumTijd") <> value Then
          ' The ticks include the time of day. Moving the planned time by one minute within the
          ' same day is a change and is written.
          MyBase.SetDateTimeValue("woh_PlanDatumTijd", value)
          MyBase.NotifyPropertyChanged("woh_PlanDatumTijd")
        End If
      End Set
    End Property
    Public Property woh_GarantieIntern() As Boolean
      Get
        Return MyBase.GetBooleanValue("woh_GarantieIntern")
      End Get
      Set(ByVal value As Boolean)
        If MyBase.GetBooleanValue("woh_GarantieIntern") <> value Then
          ' Same guard as the other Boolean properties: only a real flip reaches SetBooleanValue.
          MyBase.SetBooleanValue("woh_GarantieIntern", value)
          MyBase.NotifyPropertyChanged("woh_GarantieIntern")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Short holds −32768 to 32767. Callers must convert wider values before assigning, or the
    ''' conversion fails.
    ''' </summary>
    Public Property woh_GeplandeTijd() As Short
      Get
        Return MyBase.GetShortValue("woh_GeplandeTijd")
      End Get
      Set(ByVal value As Short)
        If MyBase.GetShortValue("woh_GeplandeTijd") <> value Then
          ' With Option Strict On in the caller's file, passing an Integer variable here without
          ' conversion is a compile error. CShort(40000) compiles but throws an OverflowException
          ' at run time.
          MyBase.SetShortValue("woh_GeplandeTijd", value)
          MyBase.NotifyPropertyChanged("woh_GeplandeTijd")
        End If
      End Set
    End Property
    Public Property woh_BestedeTijd() As Short
      Get
        Return MyBase.GetShortValue("woh_BestedeTijd")
      End Get
      Set(ByVal value As Short)
        If MyBase.GetShortValue("woh_BestedeTijd") <> value Then
          ' No rule links this to woh_GeplandeTijd. The time spent may exceed the planned time,
          ' and neither setter reads the other column.
          MyBase.SetShortValue("woh_BestedeTijd", value)
          MyBase.NotifyPropertyChanged("woh_BestedeTijd")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Also Short, with the same range limits as woh_GeplandeTijd and woh_BestedeTijd.
    ''' </summary>
    Public Property woh_Soort() As Short
      Get
        Return MyBase.GetShortValue("woh_Soort")
      End Get
      Set(ByVal value As Short)
        If MyBase.GetShortValue("woh_Soort") <> value Then
          ' A Short argument cannot leave the Short range, so the setter itself never needs a
          ' range check.
          MyBase.SetShortValue("woh_Soort", value)
          MyBase.NotifyPropertyChanged("woh_Soort")
        End If
      End Set
    End Property
    Public Property woh_ROBWerkopdrachtnummer() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_ROBWerkopdrachtnummer")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_ROBWerkopdrachtnummer") <> value Then
          ' This number is stored independently of woh_Ordernr. Setting one does not alter the
          ' other.
          MyBase.SetIntegerValue("woh_ROBWerkopdrachtnummer", value)
          MyBase.NotifyPropertyChanged("woh_ROBWerkopdrachtnummer")
        End If
      End Set
    End Property
    Public Property woh_AlvitecID() As Integer
      Get
        Return MyBase.GetIntegerValue("woh_AlvitecID")
      End Get
      Set(ByVal value As Integer)
        If MyBase.GetIntegerValue("woh_AlvitecID") <> value Then
          ' An assignment equal to the current value leaves the column unwritten, the same as for
          ' every other Integer property here.
          MyBase.SetIntegerValue("woh_AlvitecID", value)
          MyBase.NotifyPropertyChanged("woh_AlvitecID")
        End If
      End Set
    End Property
    ''' <summary>
    ''' TmsUpdate, TmsCreate and Uid have no woh_ prefix. Their column-name strings must stay
    ''' exactly as written.
    ''' </summary>
    Public Property TmsUpdate() As Date
      Get
        Return MyBase.GetDateTimeValue("TmsUpdate")
      End Get
      Set(ByVal value As Date)
        If MyBase.GetDateTimeValue("TmsUpdate") <> value Then
          ' Nothing in this class stamps this column when other properties change. It moves only
          ' when a caller assigns it.
          MyBase.SetDateTimeValue("TmsUpdate", value)
          MyBase.NotifyPropertyChanged("TmsUpdate")
        End If
      End Set
    End Property
    Public Property TmsCreate() As Date
      Get
        Return MyBase.GetDateTimeValue("TmsCreate")
      End Get
      Set(ByVal value As Date)
        If MyBase.GetDateTimeValue("TmsCreate") <> value Then
          ' No setter here writes this column on its own, so it holds whatever was loaded or
          ' assigned.
          MyBase.SetDateTimeValue("TmsCreate", value)
          MyBase.NotifyPropertyChanged("TmsCreate")
        End If
      End Set
    End Property
    ''' <summary>
    ''' Short-typed, unlike the Integer number fields above.
    ''' </summary>
    Public Property Uid() As Short
      Get
        Return MyBase.GetShortValue("Uid")
      End Get
      Set(ByVal value As Short)
        If MyBase.GetShortValue("Uid") <> value Then
          ' The Short parameter caps assignable values at 32767. A value such as 40000 has to fail
          ' at the caller's conversion before this setter runs.
          MyBase.SetShortValue("Uid", value)
          MyBase.NotifyPropertyChanged("Uid")
        End If
      End Set
    End Property

    ''' <summary>
    ''' Declaring the DataRow constructor removes Visual Basic's implicit parameterless one, so this
    ''' one must stay for any code that calls New() without arguments.
    ''' </summary>
    Public Sub New()
      ' No column is assigned here. Until a setter runs, each getter returns whatever the base
      ' yields for an unset column.
      MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow. What the base does with it is decided there, not here.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
      ' The row is passed through as received. This constructor adds no check of its own for
      ' Nothing.
      MyBase.New(dr)
    End Sub


  End Class
End Namespace
