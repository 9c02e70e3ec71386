<Serializable()> _
Public Partial Class DboIncassoHeaderRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboIncassoHeaderRow)

    ''' <summary>
    ''' Returns the mapped type without touching the database or needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As System.Type
        Return GetType(DboIncassoHeaderRow)
    End Function


#Region " Generated Properties for the [IncassoHeader] table... "
    ''' <summary>
    ''' Gets or sets the value of the 'ih_filiaalnr' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_filiaalnr]() As Short
        Get
            Return Me.GetShortValue("ih_filiaalnr")
        End Get

        Set(ByVal Value As Short)
            ' OverwriteMode forces the write and the notification even when the value is
            ' unchanged. Or evaluates both sides, so the current value is always read first.
            If Me.GetShortValue("ih_filiaalnr") <> Value Or Me.OverwriteMode Then
                Me.SetShortValue("ih_filiaalnr", Value)
                Me.NotifyPropertyChanged("ih_filiaalnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_IncassoBatchnr' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_IncassoBatchnr]() As Integer
        Get
            Return Me.GetIntegerValue("ih_IncassoBatchnr")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("ih_IncassoBatchnr") <> Value Or Me.OverwriteMode Then
                Me.SetIntegerValue("ih_IncassoBatchnr", Value)
                Me.NotifyPropertyChanged("ih_IncassoBatchnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_IncassoDatum' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_IncassoDatum]() As DateTime
        Get
            Return Me.GetDateTimeValue("ih_IncassoDatum")
        End Get

        Set(ByVal Value As DateTime)
            If Me.GetDateTimeValue("ih_IncassoDatum") <> Value Or Me.OverwriteMode Then
                Me.SetDateTimeValue("ih_IncassoDatum", Value)
                Me.NotifyPropertyChanged("ih_IncassoDatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_Status' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_Status]() As Integer
        Get
            Return Me.GetIntegerValue("ih_Status")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("ih_Status") <> Value Or Me.OverwriteMode Then
                Me.SetIntegerValue("ih_Status", Value)
                Me.NotifyPropertyChanged("ih_Status")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_Omschrijving' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_Omschrijving]() As String
        Get
            Return Me.GetStringValue("ih_Omschrijving")
        End Get

        Set(ByVal Value As String)
            ' String.Equals compares ordinally and case-sensitively, and it tells Nothing
            ' apart from "". Assigning "" over a null column therefore counts as a change
            ' here, while the <> used elsewhere treats the two as equal.
            If Not String.Equals(Me.GetStringValue("ih_Omschrijving"), Value) Or Me.OverwriteMode Then
                Me.SetStringValue("ih_Omschrijving", Value)
                Me.NotifyPropertyChanged("ih_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_Rekeningnr' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_Rekeningnr]() As String
        Get
            Return Me.GetStringValue("ih_Rekeningnr")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(Me.GetStringValue("ih_Rekeningnr"), Value) Or Me.OverwriteMode Then
                Me.SetStringValue("ih_Rekeningnr", Value)
                Me.NotifyPropertyChanged("ih_Rekeningnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_Specificatienr' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_Specificatienr]() As String
        Get
            Return Me.GetStringValue("ih_Specificatienr")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(Me.GetStringValue("ih_Specificatienr"), Value) Or Me.OverwriteMode Then
                Me.SetStringValue("ih_Specificatienr", Value)
                Me.NotifyPropertyChanged("ih_Specificatienr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_DebnrVan' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_DebnrVan]() As Integer
        Get
            Return Me.GetIntegerValue("ih_DebnrVan")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("ih_DebnrVan") <> Value Or Me.OverwriteMode Then
                Me.SetIntegerValue("ih_DebnrVan", Value)
                Me.NotifyPropertyChanged("ih_DebnrVan")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'ih_DebnrTot' column in the <i>[IncassoHeader]</i> table.
    ''' </summary>
    Public Property [ih_DebnrTot]() As Integer
        Get
            Return Me.GetIntegerValue("ih_DebnrTot")
        End Get

        Set(ByVal Value As Integer)
            If Me.GetIntegerValue("ih_DebnrTot") <> Value Or Me.OverwriteMode Then
                Me.SetIntegerValue("ih_DebnrTot", Value)
                Me.NotifyPropertyChanged("ih_DebnrTot")
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Only statuses 0, 1 and 2 have a label, and any other value gives an empty string. A new
    ''' status needs a case here, or it will show as blank.
    ''' </summary>
    Public ReadOnly Property StatusText() As String
        Get
            Select Case ih_Status
                Case 0
                    Return "Batch openstaand"
                Case 1
                    Return "Batch inbehandeling"
                Case 2
                    Return "Batch afgehandeld"
                Case Else
                    Return ""
            End Select
        End Get
    End Property


#Region " RowMapper Constructor(s) "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The lookup methods use this to wrap the first matching IncassoHeader row.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

End Class
