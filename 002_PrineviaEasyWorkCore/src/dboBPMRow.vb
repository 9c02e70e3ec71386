' Maps rows of the BPM table to typed objects identified by bpm_motortype. GetBPM with a
' connection string loads every row through GetBPMDS and wraps each DataRow, while the ExtDataSet
' overload wraps a data set the caller already holds. GetBPMopMotortype returns the first row
' matching one motortype, or Nothing. The setters here have no OverwriteMode override, so
' assigning an equal value never writes or notifies.
Imports System.Data
Imports Prinevia.Common
Imports Prinevia.GenericResources
Imports Prinevia.QuickORM


<Serializable>
Public Class DboBPMRow
    Inherits ExtDataRowMapper(Of DboBPMRow)
    Public Shared Function EmptyType() As Type
        Return GetType(DboBPMRow)
    End Function

    Public Shared Function GetBPM(connectionString As String) As IList(Of DboBPMRow)
        Dim ds As ExtDataSet = GetBPMDS(connectionString)
        Return GetBPM(ds)
    End Function

    ''' <summary>
    ''' Returns an empty list, never Nothing, when ds is Nothing. Rows keep the data set's order, so
    ''' a set from GetBPMDS yields objects sorted by bpm_motortype.
    ''' </summary>
    Public Shared Function GetBPM(ByRef ds As ExtDataSet) As IList(Of DboBPMRow)
        Dim bpms As IList(Of DboBPMRow) = New List(Of DboBPMRow)
        If ((ds IsNot Nothing) AndAlso (ds.Tables(0) IsNot Nothing)) Then
            Dim dtBpm As DataTable = ds.Tables(0)
            For Each dr As DataRow In dtBpm.Rows
                bpms.Add(New DboBPMRow(dr))
            Next
        End If
        Return bpms
    End Function

    Public Shared Function GetBPMDS(connectionString As String) As ExtDataSet
        ' Every column of every row is loaded, ordered by motortype; that order is what GetBPM
        ' hands on.
        Dim bpmSql As ExtSqlCommand = New ExtSqlCommand("SELECT * FROM BPM ORDER BY bpm_motortype", False, connectionString)
        Return bpmSql.GetExtDataSet()
    End Function

    Public Shared Function GetBPMopMotortype(connectionString As String, motortype As String) As DboBPMRow
        Dim getBPMSql As ExtSqlCommand = New ExtSqlCommand("SELECT * FROM BPM WHERE (bpm_motortype = @motortype)", False, connectionString)
        getBPMSql.AddSqlParameter("motortype", motortype)
        ' When several rows share a motortype, only the first one returned is used; the query has
        ' no ORDER BY, so which one that is is not fixed.
        Dim dr As DataRow = getBPMSql.GetFirstDataRow()

        Dim bpm As DboBPMRow = Nothing
        If (dr IsNot Nothing) Then
            bpm = New DboBPMRow(dr)
        End If
        Return bpm
    End Function

    Public Property bpm_motortype As String
        Get
            Return GetStringValue("bpm_motortype")
        End Get
        Set(value As String)
            'set value only if property value changes
            If (GetStringValue("bpm_motortype") <> value) Then
                SetStringValue("bpm_motortype", value)
                NotifyPropertyChanged("bpm_motortype")
            End If
        End Set
    End Property

    Public Property bpm_Omschrijving As String
        Get
            Return GetStringValue("bpm_Omschrijving")
        End Get
        Set(value As String)
            'set value only if property value changes
            If (GetStringValue("bpm_Omschrijving") <> value) Then
                SetStringValue("bpm_Omschrijving", value)
                NotifyPropertyChanged("bpm_Omschrijving")
            End If
        End Set
    End Property

    Public Property bpm_BPM_tarief As Decimal
        Get
            Return GetDecimalValue("bpm_BPM_tarief")
        End Get
        Set(value As Decimal)
            'set value only if property value changes
            If (GetDecimalValue("bpm_BPM_tarief") <> value) Then
                SetDecimalValue("bpm_BPM_tarief", value)
                NotifyPropertyChanged("bpm_BPM_tarief")
            End If
        End Set
    End Property

    Public Property bpm_BPM_vermindering As Decimal
        Get
            Return GetDecimalValue("bpm_BPM_vermindering")
        End Get
        Set(value As Decimal)
            'set value only if property value changes
            If (GetDecimalValue("bpm_BPM_vermindering") <> value) Then
                SetDecimalValue("bpm_BPM_vermindering", value)
                NotifyPropertyChanged("bpm_BPM_vermindering")
            End If
        End Set
    End Property

    Public Property Uid As Integer
        Get
            Return GetIntegerValue("Uid")
        End Get
        Set(value As Integer)
            'set value only if property value changes
            If (GetIntegerValue("Uid") <> value) Then
                SetIntegerValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Property TmsUpdate As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            'set value only if property value changes
            If (GetDateTimeValue("TmsUpdate") <> value) Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            'set value only if property value changes
            If (GetDateTimeValue("TmsCreate") <> value) Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
