' Maps one ROBHeader database row onto typed properties by handing each column name to the
' ExtDataRowMapper base, which does the reading and writing. Each setter follows the same pattern:
' compare with the stored value, write only on a real change or when the base's OverwriteMode is
' on, then raise NotifyPropertyChanged with the same column name. Two shared functions skip the
' mapper and run parameterized SQL against a given connection string. One counts headers holding a
' rob_Werkbonnummer value, and the other rewrites that column for every header with a given
' correlation id. OpenstaandBedrag is computed from two of the mapped amounts.
Imports Prinevia.QuickORM

''' <summary>
''' Serializable lets the runtime serialize instances, which only succeeds if the ExtDataRowMapper
''' base is serializable as well.
''' </summary>
<Serializable()> _
Public Class DboROBHeaderRow
    Inherits ExtDataRowMapper(Of DboROBHeaderRow)
    ' Openstaand bedrag
    Public ReadOnly Property OpenstaandBedrag As Decimal
        Get
            ' Computed on every read from the two stored amounts and never stored. It has no
            ' setter, and the amount setters notify only their own names, so no change event is
            ' raised for OpenstaandBedrag itself. Example: a total of 1200.00 with 450.00 already
            ' invoiced gives 750.00. There is no lower bound, so 1300.00 invoiced against 1200.00
            ' gives -100.00.
            Return Me.rob_TotaalBedragExBtw - Me.rob_ReedsGefactureerdBedrag
        End Get
    End Property

    ''' <summary>
    ''' Matches the rob_Werkbonnummer column, not rob_Werkopdrachtnummer, even though the parameter
    ''' is called werkordernummer. Callers must pass the value stored in rob_Werkbonnummer. It
    ''' returns True as soon as at least one header holds the number, so duplicates also count as
    ''' existing.
    ''' </summary>
    Public Shared Function WerkorderExists(ByVal connectionString As String, ByVal werkordernummer As Integer) As Boolean
        ' SELECT Count(*)
        Dim sqlCmd As New ExtSqlCommand("SELECT COUNT(rob_Werkbonnummer) as cnt FROM ROBHeader WHERE (rob_Werkbonnummer = @werkbonnummer)", False, connectionString)
        ' The number is sent as a SQL parameter rather than pasted into the text. Its name must
        ' match the @werkbonnummer placeholder in the query.
        sqlCmd.AddSqlParameter("@werkbonnummer", werkordernummer)
        Dim dr As DataRow = sqlCmd.GetFirstDataRow
        ' An absent result row is treated as not existing, so the function returns False instead
        ' of failing on dr.Item below.
        If (dr Is Nothing) Then Return False
        ' COUNT yields one row whose cnt is the number of matches. Two headers with number 5012
        ' give cnt 2 and True. No match gives 0 and False.
        If (CType(dr.Item("cnt"), Integer) > 0) Then
            ' Order exists
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rewrites rob_Werkbonnummer on every header whose rob_CorrelatieID matches, not just one. It
    ''' returns True when the command reports one or more changed rows and False when the
    ''' correlation id matched nothing. The new number is not checked first, so it can equal a
    ''' number already held by another header, and WerkorderExists would count both.
    ''' </summary>
    Public Shared Function ReplaceWerkordernummer(ByVal connectionString As String, ByVal robCorrelatieId As String, ByVal werkordernummer As Integer) As Boolean
        Dim sqlCmd As New ExtSqlCommand("UPDATE ROBHeader SET rob_Werkbonnummer = @werkordernummer WHERE (rob_CorrelatieID = @correlatieid)", False, connectionString)
        sqlCmd.AddSqlParameter("@werkordernummer", werkordernummer)
        sqlCmd.AddSqlParameter("@correlatieid", robCorrelatieId)
        ' The command's result is compared with zero, so any positive count counts as success. For
        ' example, 3 headers sharing the correlation id give True.
        Return sqlCmd.ExecuteNonQuery > 0
    End Function
#Region "Properties"

    ''' <summary>
    ''' Field [ROBHeader.rob_CorrelatieID]
    ''' </summary>
    Public Property rob_CorrelatieID() As String
        Get
            ' Every property reads and writes its column through the base by a literal name.
            ' Renaming a column means changing the string in the getter, in the setter and in the
            ' NotifyPropertyChanged call.
            Return MyBase.GetStringValue("rob_CorrelatieID")
        End Get
        Set(ByVal value As String)
            ' The value is written only when it really changes, unless the base's OverwriteMode is
            ' on, in which case an equal value is still written and announced. String.Equals
            ' compares ordinally and case-sensitively and treats Nothing and an empty string as
            ' different, so switching between them counts as a change.
            If Not String.Equals(MyBase.GetStringValue("rob_CorrelatieID"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("rob_CorrelatieID", value)
                ' Raised after the write, so a handler that reads the property back sees the new
                ' value. A skipped write raises nothing.
                NotifyPropertyChanged("rob_CorrelatieID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Ordernr]
    ''' </summary>
    Public Property rob_Ordernr() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Ordernr")
        End Get
        Set(ByVal value As Integer)
            ' Same check for integers: assigning the number already stored does nothing unless
            ' OverwriteMode is set.
            If (MyBase.GetIntegerValue("rob_Ordernr") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Ordernr", value)
                NotifyPropertyChanged("rob_Ordernr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Filiaalnr]
    ''' </summary>
    Public Property rob_Filiaalnr() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Filiaalnr")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_Filiaalnr") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Filiaalnr", value)
                NotifyPropertyChanged("rob_Filiaalnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Leveranciersnummer]
    ''' </summary>
    Public Property rob_Leveranciersnummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Leveranciersnummer")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_Leveranciersnummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Leveranciersnummer", value)
                NotifyPropertyChanged("rob_Leveranciersnummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Werkopdrachtnummer]
    ''' </summary>
    Public Property rob_Werkopdrachtnummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Werkopdrachtnummer")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_Werkopdrachtnummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Werkopdrachtnummer", value)
                NotifyPropertyChanged("rob_Werkopdrachtnummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Werkbonnummer]
    ''' </summary>
    Public Property rob_Werkbonnummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Werkbonnummer")
        End Get
        Set(ByVal value As Integer)
            ' This is the column that WerkorderExists counts and ReplaceWerkordernummer rewrites.
            ' Setting it here only changes the value held by this mapper, whereas those shared
            ' functions act on the database directly.
            If (MyBase.GetIntegerValue("rob_Werkbonnummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Werkbonnummer", value)
                NotifyPropertyChanged("rob_Werkbonnummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_WerkOpdrachtDatum]
    ''' </summary>
    Public Property rob_WerkOpdrachtDatum() As DateTime
        Get
            Return MyBase.GetDateTimeValue("rob_WerkOpdrachtDatum")
        End Get
        Set(ByVal value As DateTime)
            ' DateTime inequality compares ticks and ignores Kind, so two values that differ only
            ' in Kind count as equal and cause no write.
            If (MyBase.GetDateTimeValue("rob_WerkOpdrachtDatum") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("rob_WerkOpdrachtDatum", value)
                NotifyPropertyChanged("rob_WerkOpdrachtDatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_WerkopdrachtFactureerbaar]
    ''' </summary>
    Public Property rob_WerkopdrachtFactureerbaar() As Boolean
        Get
            Return MyBase.GetBooleanValue("rob_WerkopdrachtFactureerbaar")
        End Get
        Set(ByVal value As Boolean)
            ' Booleans follow the same pattern, so re-assigning the current flag raises no
            ' notification.
            If (MyBase.GetBooleanValue("rob_WerkopdrachtFactureerbaar") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetBooleanValue("rob_WerkopdrachtFactureerbaar", value)
                NotifyPropertyChanged("rob_WerkopdrachtFactureerbaar")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Factuurnummer]
    ''' </summary>
    Public Property rob_Factuurnummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_Factuurnummer")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_Factuurnummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_Factuurnummer", value)
                NotifyPropertyChanged("rob_Factuurnummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_GerelateerdFactuurnummer]
    ''' </summary>
    Public Property rob_GerelateerdFactuurnummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_GerelateerdFactuurnummer")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_GerelateerdFactuurnummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_GerelateerdFactuurnummer", value)
                NotifyPropertyChanged("rob_GerelateerdFactuurnummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_FactuurDatum]
    ''' </summary>
    Public Property rob_FactuurDatum() As DateTime
        Get
            Return MyBase.GetDateTimeValue("rob_FactuurDatum")
        End Get
        Set(ByVal value As DateTime)
            If (MyBase.GetDateTimeValue("rob_FactuurDatum") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("rob_FactuurDatum", value)
                NotifyPropertyChanged("rob_FactuurDatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_FactuurStatus]
    ''' </summary>
    Public Property rob_FactuurStatus() As String
        Get
            Return MyBase.GetStringValue("rob_FactuurStatus")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(MyBase.GetStringValue("rob_FactuurStatus"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("rob_FactuurStatus", value)
                NotifyPropertyChanged("rob_FactuurStatus")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_SoortFactuur]
    ''' </summary>
    Public Property rob_SoortFactuur() As String
        Get
            Return MyBase.GetStringValue("rob_SoortFactuur")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(MyBase.GetStringValue("rob_SoortFactuur"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("rob_SoortFactuur", value)
                NotifyPropertyChanged("rob_SoortFactuur")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_LeasemaatschappijNummer]
    ''' </summary>
    Public Property rob_LeasemaatschappijNummer() As Integer
        Get
            Return MyBase.GetIntegerValue("rob_LeasemaatschappijNummer")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("rob_LeasemaatschappijNummer") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("rob_LeasemaatschappijNummer", value)
                NotifyPropertyChanged("rob_LeasemaatschappijNummer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_Kenteken]
    ''' </summary>
    Public Property rob_Kenteken() As String
        Get
            Return MyBase.GetStringValue("rob_Kenteken")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(MyBase.GetStringValue("rob_Kenteken"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("rob_Kenteken", value)
                NotifyPropertyChanged("rob_Kenteken")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_TotaalBedragExBtw]
    ''' </summary>
    Public Property rob_TotaalBedragExBtw() As Decimal
        Get
            Return MyBase.GetDecimalValue("rob_TotaalBedragExBtw")
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality compares numeric value, so replacing 10.5 with 10.50 is seen as no
            ' change. The stored scale then stays as it was unless OverwriteMode is on.
            If (MyBase.GetDecimalValue("rob_TotaalBedragExBtw") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDecimalValue("rob_TotaalBedragExBtw", value)
                NotifyPropertyChanged("rob_TotaalBedragExBtw")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_TotaalBedragBtw]
    ''' </summary>
    Public Property rob_TotaalBedragBtw() As Decimal
        Get
            Return MyBase.GetDecimalValue("rob_TotaalBedragBtw")
        End Get
        Set(ByVal value As Decimal)
            If (MyBase.GetDecimalValue("rob_TotaalBedragBtw") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDecimalValue("rob_TotaalBedragBtw", value)
                NotifyPropertyChanged("rob_TotaalBedragBtw")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_ReedsGefactureerdBedrag]
    ''' </summary>
    Public Property rob_ReedsGefactureerdBedrag() As Decimal
        Get
            Return MyBase.GetDecimalValue("rob_ReedsGefactureerdBedrag")
        End Get
        Set(ByVal value As Decimal)
            If (MyBase.GetDecimalValue("rob_ReedsGefactureerdBedrag") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDecimalValue("rob_ReedsGefactureerdBedrag", value)
                NotifyPropertyChanged("rob_ReedsGefactureerdBedrag")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.rob_ValutaCode]
    ''' </summary>
    Public Property rob_ValutaCode() As String
        Get
            Return MyBase.GetStringValue("rob_ValutaCode")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(MyBase.GetStringValue("rob_ValutaCode"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("rob_ValutaCode", value)
                NotifyPropertyChanged("rob_ValutaCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.TmsUpdate]
    ''' </summary>
    Public Property TmsUpdate() As DateTime
        Get
            Return MyBase.GetDateTimeValue("TmsUpdate")
        End Get
        Set(ByVal value As DateTime)
            ' TmsUpdate and TmsCreate are plain mapped columns. Nothing in this class stamps them,
            ' so they hold whatever the caller or the database puts there.
            If (MyBase.GetDateTimeValue("TmsUpdate") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.TmsCreate]
    ''' </summary>
    Public Property TmsCreate() As DateTime
        Get
            Return MyBase.GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As DateTime)
            If (MyBase.GetDateTimeValue("TmsCreate") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [ROBHeader.Uid]
    ''' </summary>
    Public Property Uid() As Short
        Get
            Return MyBase.GetShortValue("Uid")
        End Get
        Set(ByVal value As Short)
            ' Uid is a Short, so a value must fit -32768..32767 before it reaches this setter.
            If (MyBase.GetShortValue("Uid") <> value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Calls the base without a DataRow. What the getters return before any value is set is decided
    ''' by ExtDataRowMapper.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Wraps a row fetched by a query. The properties then read its columns through the base using
    ''' ROBHeader column names, so the row must carry those columns.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub


End Class
