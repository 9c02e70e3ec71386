<Serializable()> _
Public Partial Class Dbokenteken_KleurenRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of Dbokenteken_KleurenRow)

    ''' <summary>
    ''' Returns the mapped type without touching the database or needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As System.Type
        Return GetType(Dbokenteken_KleurenRow)
    End Function


#Region " Generated Properties for the [Kenteken_Kleuren] table... "
    ''' <summary>
    ''' Gets or sets the value of the 'kenkl_ID' column in the <i>[Kenteken_Kleuren]</i> table.
    ''' </summary>
    Public Property [kenkl_ID]() As String
        Get
            Return Me.GetStringValue("kenkl_ID")
        End Get

        Set(ByVal Value As String)
            ' The Visual Basic <> operator treats Nothing and "" as equal, so assigning "" to
            ' a null kenkl_ID neither writes nor notifies.
            If Me.GetStringValue("kenkl_ID") <> Value Then
                Me.SetStringValue("kenkl_ID", Value)
                Me.NotifyPropertyChanged("kenkl_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'kenkl_Omschrijving' column in the <i>[Kenteken_Kleuren]</i> table.
    ''' </summary>
    Public Property [kenkl_Omschrijving]() As String
        Get
            Return Me.GetStringValue("kenkl_Omschrijving")
        End Get

        Set(ByVal Value As String)
            If Me.GetStringValue("kenkl_Omschrijving") <> Value Then
                Me.SetStringValue("kenkl_Omschrijving", Value)
                Me.NotifyPropertyChanged("kenkl_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'kenkl_Red' column in the <i>[Kenteken_Kleuren]</i> table.
    ''' </summary>
    Public Property [kenkl_Red]() As Short
        Get
            Return Me.GetShortValue("kenkl_Red")
        End Get

        Set(ByVal Value As Short)
            ' The colour components are held as Short, and no range is checked here, so any
            ' Short value is accepted, including negatives and values above 255.
            If Me.GetShortValue("kenkl_Red") <> Value Then
                Me.SetShortValue("kenkl_Red", Value)
                Me.NotifyPropertyChanged("kenkl_Red")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'kenkl_Green' column in the <i>[Kenteken_Kleuren]</i> table.
    ''' </summary>
    Public Property [kenkl_Green]() As Short
        Get
            Return Me.GetShortValue("kenkl_Green")
        End Get

        Set(ByVal Value As Short)
            If Me.GetShortValue("kenkl_Green") <> Value Then
                Me.SetShortValue("kenkl_Green", Value)
                Me.NotifyPropertyChanged("kenkl_Green")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the value of the 'kenkl_Blue' column in the <i>[Kenteken_Kleuren]</i> table.
    ''' </summary>
    Public Property [kenkl_Blue]() As Short
        Get
            Return Me.GetShortValue("kenkl_Blue")
        End Get

        Set(ByVal Value As Short)
            If Me.GetShortValue("kenkl_Blue") <> Value Then
                Me.SetShortValue("kenkl_Blue", Value)
                Me.NotifyPropertyChanged("kenkl_Blue")
            End If
        End Set
    End Property
#End Region


#Region " RowMapper Constructor(s) "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' GetEmptyRow passes a detached NewRow here, and the lookups pass a fetched row.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

End Class
