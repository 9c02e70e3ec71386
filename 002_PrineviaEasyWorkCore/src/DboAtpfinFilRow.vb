' Maps rows of the AtpfinFil table to typed objects, reading and writing each column through
' base-class accessors keyed by column name. Two shared loaders build an ExtSqlCommand from a
' connection string, run a query and wrap each returned DataRow with the DataRow constructor.
' Property setters compare the stored value with the new one and write and raise a change
' notification only when they differ, so assigning an unchanged value fires no event. EmptyType
' shadows the base member to report this class's own type.
Imports Prinevia.QuickORM
''' <summary>
''' Class that extends the default Mapper class
''' 
''' Further customizing can be done in this class.
''' </summary>
<Serializable> _
Public Class DboAtpfinFilRow
    Inherits ExtDataRowMapper(Of DboAtpfinFilRow)

    ''' <summary>
    ''' Shadows hides the base class's shared EmptyType, so a call made through this class name
    ''' returns DboAtpfinFilRow rather than whatever the base returns.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As Type
        Return GetType(DboAtpfinFilRow)
    End Function

    ''' <summary>
    ''' Returns every AtpfinFil row ordered by finf_Filiaalnr. The list is created before the query
    ''' runs, so the caller gets an empty list, not Nothing, when the table has no rows or
    ''' GetDataTable returns Nothing.
    ''' </summary>
    Public Shared Function GetAtpFinFilialen(connecionString As String) As IList(Of DboAtpfinFilRow)
        Dim retVal As IList(Of DboAtpfinFilRow) = New List(Of DboAtpfinFilRow)
        Dim Sql = "SELECT * FROM AtpfinFil ORDER BY finf_Filiaalnr"
        Dim cmd As ExtSqlCommand = New ExtSqlCommand(Sql, False, connecionString)
        Dim dt As DataTable = cmd.GetDataTable
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                retVal.Add(New DboAtpfinFilRow(dr))
            Next
        End If
        Return retVal
    End Function
    Public Shared Function GetAtpFinFiliaal(connecionString As String, filiaalnr As Int16) As DboAtpfinFilRow
        Dim retVal As DboAtpfinFilRow = Nothing
        Dim dr As DataRow
        Dim Sql As String = "SELECT * FROM AtpfinFil WHERE finf_Filiaalnr = @value"
        Dim cmd As ExtSqlCommand = New ExtSqlCommand(Sql, False, connecionString)
        cmd.AddSqlParameter("value", filiaalnr)
        dr = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            retVal = New DboAtpfinFilRow(dr)
        End If
        Return retVal
    End Function

    Public Property finf_Filiaalnr As Short
        Get
            Return MyBase.GetShortValue("finf_Filiaalnr")
        End Get
        Set(value As Short)
            ' The write and the notification happen only when the value changes: setting 5 over a
            ' stored 5 does nothing, while setting 6 stores it and notifies "finf_Filiaalnr".
            ' These setters have no OverwriteMode check, unlike the fuel-type row.
            If MyBase.GetShortValue("finf_Filiaalnr") <> value Then
                MyBase.SetShortValue("finf_Filiaalnr", value)
                MyBase.NotifyPropertyChanged("finf_Filiaalnr")
            End If
        End Set
    End Property

    Public Property finf_Minimum_Boekingsdatum As Date
        Get
            Return MyBase.GetDateTimeValue("finf_Minimum_Boekingsdatum")
        End Get
        Set(value As Date)
            ' Dates are compared with <>, so a value that differs only in its time part still
            ' counts as a change.
            If MyBase.GetDateTimeValue("finf_Minimum_Boekingsdatum") <> value Then
                MyBase.SetDateTimeValue("finf_Minimum_Boekingsdatum", value)
                MyBase.NotifyPropertyChanged("finf_Minimum_Boekingsdatum")
            End If
        End Set
    End Property

    Public Property finf_Maximum_Boekingsdatum As Date
        Get
            Return MyBase.GetDateTimeValue("finf_Maximum_Boekingsdatum")
        End Get
        Set(value As Date)
            If MyBase.GetDateTimeValue("finf_Maximum_Boekingsdatum") <> value Then
                MyBase.SetDateTimeValue("finf_Maximum_Boekingsdatum", value)
                MyBase.NotifyPropertyChanged("finf_Maximum_Boekingsdatum")
            End If
        End Set
    End Property

    Public Property finf_Vaste_Kostenplaats As Integer
        Get
            Return MyBase.GetIntegerValue("finf_Vaste_Kostenplaats")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("finf_Vaste_Kostenplaats") <> value Then
                MyBase.SetIntegerValue("finf_Vaste_Kostenplaats", value)
                MyBase.NotifyPropertyChanged("finf_Vaste_Kostenplaats")
            End If
        End Set
    End Property

    Public Property finf_LaatstAfgeslotenBoekjaar As Integer
        Get
            Return MyBase.GetIntegerValue("finf_LaatstAfgeslotenBoekjaar")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("finf_LaatstAfgeslotenBoekjaar") <> value Then
                MyBase.SetIntegerValue("finf_LaatstAfgeslotenBoekjaar", value)
                MyBase.NotifyPropertyChanged("finf_LaatstAfgeslotenBoekjaar")
            End If
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Both loaders build their results through this constructor, handing each DataRow to the base
    ''' mapper.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
