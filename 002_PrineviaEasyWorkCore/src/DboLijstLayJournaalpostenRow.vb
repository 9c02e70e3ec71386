' Maps one row of the LijstLayJournaalposten view to typed properties, each reading and writing a
' named column through the ExtDataRowMapper base helpers. Every setter compares the new value with
' the current column value and writes and raises NotifyPropertyChanged only when they differ, so
' listeners hear only real changes. Column names mix rm_, grmb_, grmk_ and dagb_ prefixes and are
' used exactly as the view supplies them. Instances are built from a DataRow by GetRows in the
' Queries partial.
<Serializable()> _
Public Partial Class DboLijstLayJournaalpostenRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboLijstLayJournaalpostenRow)


#Region " Generated Properties for the [LijstLayJournaalposten] view... "
    ''' <summary>
    ''' String column read through GetStringValue. The setter below decides whether a write happens
    ''' at all.
    ''' </summary>
    Public Property [grmb_Omschrijving]() As String
        Get
            Return Me.GetStringValue("grmb_Omschrijving")
        End Get

        Set(ByVal Value As String)
            ' VB's <> on strings treats Nothing and "" as equal. So if the getter returns Nothing,
            ' assigning "" writes nothing and raises no notification, and the reverse holds too.
            If Me.GetStringValue("grmb_Omschrijving") <> Value Then
                Me.SetStringValue("grmb_Omschrijving", Value)
                Me.NotifyPropertyChanged("grmb_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Typed as Short, so only values from -32768 to 32767 can be held; a larger Integer must be
    ''' narrowed by the caller before assignment.
    ''' </summary>
    Public Property [rm_filiaalnr]() As Short
        Get
            Return Me.GetShortValue("rm_filiaalnr")
        End Get

        Set(ByVal Value As Short)
            ' Assigning the value already stored, e.g. 3 over 3, skips both the write and the
            ' notification.
            If Me.GetShortValue("rm_filiaalnr") <> Value Then
                Me.SetShortValue("rm_filiaalnr", Value)
                Me.NotifyPropertyChanged("rm_filiaalnr")
            End If
        End Set
    End Property

    Public Property [rm_regelsoort]() As Integer
        Get
            Return Me.GetIntegerValue("rm_regelsoort")
        End Get

        Set(ByVal Value As Integer)
            ' The Integer setters all follow the same compare-then-write order. Calling
            ' NotifyPropertyChanged only after SetIntegerValue means listeners reading the
            ' property see the new value.
            If Me.GetIntegerValue("rm_regelsoort") <> Value Then
                Me.SetIntegerValue("rm_regelsoort", Value)
                Me.NotifyPropertyChanged("rm_regelsoort")
            End If
        End Set
    End Property

    Public Property [rm_Grootboeknr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Grootboeknr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Grootboeknr") <> Value Then
                Me.SetIntegerValue("rm_Grootboeknr", Value)
                Me.NotifyPropertyChanged("rm_Grootboeknr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DateTime comparison uses the full value including time of day.
    ''' </summary>
    Public Property [rm_Boekingsdatum]() As DateTime
        Get
            Return Me.GetDateTimeValue("rm_Boekingsdatum")
        End Get

        Set(ByVal Value As DateTime)
            ' A value on the same date but a different time, e.g. 10:00 against 00:00, counts as a
            ' change and is written.
            If Me.GetDateTimeValue("rm_Boekingsdatum") <> Value Then
                Me.SetDateTimeValue("rm_Boekingsdatum", Value)
                Me.NotifyPropertyChanged("rm_Boekingsdatum")
            End If
        End Set
    End Property

    Public Property [rm_Mutatiedatum]() As DateTime
        Get
            Return Me.GetDateTimeValue("rm_Mutatiedatum")
        End Get

        Set(ByVal Value As DateTime)
            If Me.GetDateTimeValue("rm_Mutatiedatum") <> Value Then
                Me.SetDateTimeValue("rm_Mutatiedatum", Value)
                Me.NotifyPropertyChanged("rm_Mutatiedatum")
            End If
        End Set
    End Property

    Public Property [rm_Dagboeknr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Dagboeknr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Dagboeknr") <> Value Then
                Me.SetIntegerValue("rm_Dagboeknr", Value)
                Me.NotifyPropertyChanged("rm_Dagboeknr")
            End If
        End Set
    End Property

    Public Property [rm_Omschrijving]() As String
        Get
            Return Me.GetStringValue("rm_Omschrijving")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("rm_Omschrijving") <> Value Then
                Me.SetStringValue("rm_Omschrijving", Value)
                Me.NotifyPropertyChanged("rm_Omschrijving")
            End If
        End Set
    End Property

    Public Property [rm_Faktuurnr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Faktuurnr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Faktuurnr") <> Value Then
                Me.SetIntegerValue("rm_Faktuurnr", Value)
                Me.NotifyPropertyChanged("rm_Faktuurnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal column read through GetDecimalValue.
    ''' </summary>
    Public Property [rm_BedragDebet]() As Decimal
        Get
            Return Me.GetDecimalValue("rm_BedragDebet")
        End Get

        Set(ByVal Value As Decimal)
            ' Decimal equality ignores trailing-zero scale. Assigning 10.50 when 10.5 is stored is
            ' treated as unchanged, so neither the column nor listeners are touched.
            If Me.GetDecimalValue("rm_BedragDebet") <> Value Then
                Me.SetDecimalValue("rm_BedragDebet", Value)
                Me.NotifyPropertyChanged("rm_BedragDebet")
            End If
        End Set
    End Property

    Public Property [rm_BedragKredit]() As Decimal
        Get
            Return Me.GetDecimalValue("rm_BedragKredit")
        End Get

        Set(ByVal Value As Decimal)
            If Me.GetDecimalValue("rm_BedragKredit") <> Value Then
                Me.SetDecimalValue("rm_BedragKredit", Value)
                Me.NotifyPropertyChanged("rm_BedragKredit")
            End If
        End Set
    End Property

    Public Property [rm_Periodenr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Periodenr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Periodenr") <> Value Then
                Me.SetIntegerValue("rm_Periodenr", Value)
                Me.NotifyPropertyChanged("rm_Periodenr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetRows filters on this column, so every mapper it returns carries the journal number it was
    ''' asked for.
    ''' </summary>
    Public Property [rm_Journaalnr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Journaalnr")
        End Get

        Set(ByVal Value As Integer)
            ' The string given to NotifyPropertyChanged is the property name itself, so listeners
            ' matching on property names get the right one.
            If Me.GetIntegerValue("rm_Journaalnr") <> Value Then
                Me.SetIntegerValue("rm_Journaalnr", Value)
                Me.NotifyPropertyChanged("rm_Journaalnr")
            End If
        End Set
    End Property

    Public Property [rm_Boekstuknr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Boekstuknr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Boekstuknr") <> Value Then
                Me.SetIntegerValue("rm_Boekstuknr", Value)
                Me.NotifyPropertyChanged("rm_Boekstuknr")
            End If
        End Set
    End Property

    Public Property [rm_verdichtingnr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_verdichtingnr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_verdichtingnr") <> Value Then
                Me.SetIntegerValue("rm_verdichtingnr", Value)
                Me.NotifyPropertyChanged("rm_verdichtingnr")
            End If
        End Set
    End Property

    Public Property [rm_specificatienr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_specificatienr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_specificatienr") <> Value Then
                Me.SetIntegerValue("rm_specificatienr", Value)
                Me.NotifyPropertyChanged("rm_specificatienr")
            End If
        End Set
    End Property

    Public Property [rm_Kostenplaatsnr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Kostenplaatsnr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Kostenplaatsnr") <> Value Then
                Me.SetIntegerValue("rm_Kostenplaatsnr", Value)
                Me.NotifyPropertyChanged("rm_Kostenplaatsnr")
            End If
        End Set
    End Property

    Public Property [dagb_omschrijving]() As String
        Get
            Return Me.GetStringValue("dagb_omschrijving")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("dagb_omschrijving") <> Value Then
                Me.SetStringValue("dagb_omschrijving", Value)
                Me.NotifyPropertyChanged("dagb_omschrijving")
            End If
        End Set
    End Property

    Public Property [grmk_Verkorte_Omschrijving]() As String
        Get
            Return Me.GetStringValue("grmk_Verkorte_Omschrijving")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("grmk_Verkorte_Omschrijving") <> Value Then
                Me.SetStringValue("grmk_Verkorte_Omschrijving", Value)
                Me.NotifyPropertyChanged("grmk_Verkorte_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same compare-then-write rule as the other Integer columns; only the column name differs.
    ''' </summary>
    Public Property [rm_Leverancier]() As Integer
        Get
            Return Me.GetIntegerValue("rm_Leverancier")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_Leverancier") <> Value Then
                Me.SetIntegerValue("rm_Leverancier", Value)
                Me.NotifyPropertyChanged("rm_Leverancier")
            End If
        End Set
    End Property

    Public Property [rm_GOnr]() As Integer
        Get
            Return Me.GetIntegerValue("rm_GOnr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("rm_GOnr") <> Value Then
                Me.SetIntegerValue("rm_GOnr", Value)
                Me.NotifyPropertyChanged("rm_GOnr")
            End If
        End Set
    End Property
#End Region


#Region " RowMapper Constructor(s) "

    ''' <summary>
    ''' Creates a mapper without passing a row to the base class; use the DataRow overload to wrap
    ''' view data.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Hands the row to the base class, whose getters and setters the properties above call by
    ''' column name. GetRows calls this once per result row.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

End Class
