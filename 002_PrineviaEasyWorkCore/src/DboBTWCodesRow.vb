' Maps rows of the BTWCodes table to typed objects with one property per column. The shared
' loaders run a SELECT either through ExtSqlCommand with a connection string or through an
' IDbSession, and wrap each returned DataRow in a new instance. Each property reads and writes its
' column by name through the base class's typed accessors. Setters raise NotifyPropertyChanged
' only when the stored value actually changes.
Imports Prinevia.QuickORM
Imports Prinevia.Common.Data

''' <summary>
''' Class map a datarow with columns of db-table BTWCodes.
''' </summary>
''' <remarks> </remarks>
<Serializable()> _
Public Class DboBTWCodesRow
    Inherits ExtDataRowMapper(Of DboBTWCodesRow)

    ''' <summary>
    ''' Shadows hides the base member of the same name, so a call made through a base-typed
    ''' reference still reaches the base version.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As System.Type
        Return GetType(DboBTWCodesRow)
    End Function

    ''' <summary>
    ''' Return list of all existing codes. 
    ''' </summary>
    ''' <param name="connectionString">Database connection.</param>
    Public Shared Function GetBTWCodes(ByVal connectionString As String) As IList(Of DboBTWCodesRow)
        ' The list is returned empty rather than Nothing when the query yields no DataTable or no
        ' rows.
        Dim achtergrondkleuren As IList(Of DboBTWCodesRow) = New List(Of DboBTWCodesRow)
        ' Rows come back sorted ascending by btw_Btwcode.
        Dim dt = New ExtSqlCommand("SELECT * FROM BTWCodes ORDER BY btw_Btwcode", False, connectionString).GetDataTable()
        If (dt IsNot Nothing) Then
            For Each dataRow As DataRow In dt.Rows()
                achtergrondkleuren.Add(New DboBTWCodesRow(dataRow))
            Next

        End If
        Return achtergrondkleuren
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches the code.
    ''' </summary>
    Public Shared Function GetBTWCode(ByVal connectionString As String, ByVal code As Integer) As DboBTWCodesRow
        Dim result As DboBTWCodesRow = Nothing
        Dim cmd As New ExtSqlCommand("SELECT * FROM BTWCodes WHERE btw_Btwcode = @value", False, connectionString)
        ' The code is bound to the @value placeholder instead of being concatenated into the SQL
        ' text.
        cmd.AddSqlParameter("value", code)
        Dim dataRow = cmd.GetFirstDataRow()
        If (dataRow IsNot Nothing) Then result = New DboBTWCodesRow(dataRow)
        Return result
    End Function

    ''' <summary>
    ''' Get BTW-Code (or nothing) using the given database session.
    ''' </summary>
    ''' <param name="dbSession">Database session.</param>
    ''' <param name="code">The code.</param>
    Public Shared Function GetBTWCode(ByVal dbSession As IDbSession, ByVal code As Integer) As DboBTWCodesRow
        ' Here code is supplied as the query argument for @p0. A missing row yields Nothing, the
        ' same as the connection-string overload.
        Dim dataRow = dbSession.GetFirstDataRow("SELECT * FROM BTWCodes WHERE btw_Btwcode = @p0", code)
        If (dataRow Is Nothing) Then
            Return Nothing
        Else
            Return New DboBTWCodesRow(dataRow)
        End If
    End Function

    Public Property btw_Btwcode() As Integer
        Get
            Return GetIntegerValue("btw_Btwcode")
        End Get
        Set(value As Integer)
            ' Comparing before writing means that assigning an equal value does nothing, so
            ' setting 21 over 21 raises no notification, while 9 over 21 writes once and notifies
            ' once.
            If GetIntegerValue("btw_Btwcode") <> value Then
                SetIntegerValue("btw_Btwcode", value)
                NotifyPropertyChanged("btw_Btwcode")
            End If
        End Set
    End Property

    Public Property btw_Omschrijving() As String
        Get
            Return GetStringValue("btw_Omschrijving")
        End Get
        Set(value As String)
            ' VB's <> treats Nothing and "" as equal, so switching between them neither writes nor
            ' notifies.
            If GetStringValue("btw_Omschrijving") <> value Then
                SetStringValue("btw_Omschrijving", value)
                NotifyPropertyChanged("btw_Omschrijving")
            End If
        End Set
    End Property

    Public Property btw_Percentage() As Decimal
        Get
            Return GetDecimalValue("btw_Percentage")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("btw_Percentage") <> value Then
                SetDecimalValue("btw_Percentage", value)
                NotifyPropertyChanged("btw_Percentage")
            End If
        End Set
    End Property

    Public Property TmsUpdate() As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("TmsUpdate") <> value Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uid uses the short accessors, so values must fit Int16.
    ''' </summary>
    Public Property Uid() As Int16
        Get
            Return GetShortValue("Uid")
        End Get
        Set(value As Int16)
            If GetShortValue("Uid") <> value Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Property TmsCreate() As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("TmsCreate") <> value Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow, which the property accessors then read and write by column name.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.new(dr)
    End Sub

End Class
