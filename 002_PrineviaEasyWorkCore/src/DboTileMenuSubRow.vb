' Maps TileMenuSub rows onto typed properties through the ExtDataRowMapper base, with the usual
' write-only-on-change setters that raise NotifyPropertyChanged. Two shared loaders query the
' table on a caller-supplied connection string. One returns a single submenu by tms_ID, or
' Nothing. The other returns every submenu sorted by tms_Name, with an empty list when nothing
' comes back. ToString turns tms_Name into display text, so objects placed in controls that call
' ToString show a readable name.
Imports Prinevia.QuickORM

<Serializable()> _
Public Class DboTileMenuSubRow
    Inherits ExtDataRowMapper(Of DboTileMenuSubRow)

    ''' <summary>
    ''' Looks up the submenu whose tms_ID equals id. result starts as Nothing, so the not-found path
    ''' falls through to the single Return with no separate branch.
    ''' </summary>
    Public Shared Function getSubmenu(ByVal connectionString As String, ByVal id As Integer) As DboTileMenuSubRow
        Dim result As DboTileMenuSubRow = Nothing

        Dim sqlCmd As New ExtSqlCommand("SELECT * FROM TileMenuSub WHERE tms_ID = @id", False, connectionString)
        ' The id is passed as a parameter for the @id placeholder rather than concatenated into
        ' the SQL text.
        sqlCmd.AddSqlParameter("id", id)
        Dim dr As DataRow = sqlCmd.GetFirstDataRow()

        If Not dr Is Nothing Then
            result = New DboTileMenuSubRow(dr)
        End If

        Return result

    End Function

    ''' <summary>
    ''' Always returns a list, never Nothing: a missing table or zero rows gives an empty list.
    ''' Nothing filters on tms_Active, so inactive submenus are included and callers that need only
    ''' active ones must filter.
    ''' </summary>
    Public Shared Function getSubmenus(ByVal connectionString As String) As List(Of DboTileMenuSubRow)
        Dim result As New List(Of DboTileMenuSubRow)
        ' Sorted by the stored name with its underscores, so the order follows the raw text rather
        ' than the spaced form that ToString shows.
        Dim sqlCmd As New ExtSqlCommand("SELECT * FROM TileMenuSub ORDER BY tms_Name", False, connectionString)
        Dim dt As DataTable = sqlCmd.GetDataTable

        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows

                ' Each mapper wraps its own DataRow from the returned table.
                result.Add(New DboTileMenuSubRow(dr))
            Next
        End If

        Return result
    End Function

    Public Overrides Function ToString() As String
        ' Without a linked row there is no name to read, so the base ToString is used instead.
        If Me.LinkedDataRow Is Nothing Then
            Return MyBase.ToString()
        Else
            ' Underscores in the stored name become spaces. Example: "Werk_orders_Open" is shown
            ' as "Werk orders Open".
            Return Me.tms_Name.Replace("_", " ")
        End If
    End Function


#Region "Properties"

    ''' <summary>
    ''' Field [TileMenuSub.tms_ID]
    ''' </summary>
    Public Property tms_ID() As Integer
        Get
            Return MyBase.GetIntegerValue("tms_ID")
        End Get
        Set(ByVal value As Integer)
            ' Setters write and notify only when the value actually differs from the stored one.
            If (MyBase.GetIntegerValue("tms_ID") <> value) Then
                MyBase.SetIntegerValue("tms_ID", value)
                NotifyPropertyChanged("tms_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Code]
    ''' </summary>
    Public Property tms_Code() As Integer
        Get
            Return MyBase.GetIntegerValue("tms_Code")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("tms_Code") <> value) Then
                MyBase.SetIntegerValue("tms_Code", value)
                NotifyPropertyChanged("tms_Code")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Color]
    ''' </summary>
    Public Property tms_Color() As Integer
        Get
            Return MyBase.GetIntegerValue("tms_Color")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("tms_Color") <> value) Then
                MyBase.SetIntegerValue("tms_Color", value)
                NotifyPropertyChanged("tms_Color")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_IconName]
    ''' </summary>
    Public Property tms_IconName() As String
        Get
            Return MyBase.GetStringValue("tms_IconName")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("tms_IconName") <> value) Then
                MyBase.SetStringValue("tms_IconName", value)
                NotifyPropertyChanged("tms_IconName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Name]
    ''' </summary>
    Public Property tms_Name() As String
        Get
            Return MyBase.GetStringValue("tms_Name")
        End Get
        Set(ByVal value As String)
            ' tms_Name drives both ToString and the sort order of getSubmenus, so editing it
            ' changes where and how the submenu appears.
            If (MyBase.GetStringValue("tms_Name") <> value) Then
                MyBase.SetStringValue("tms_Name", value)
                NotifyPropertyChanged("tms_Name")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_NameShort]
    ''' </summary>
    Public Property tms_NameShort() As String
        Get
            Return MyBase.GetStringValue("tms_NameShort")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("tms_NameShort") <> value) Then
                MyBase.SetStringValue("tms_NameShort", value)
                NotifyPropertyChanged("tms_NameShort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Description]
    ''' </summary>
    Public Property tms_Description() As String
        Get
            Return MyBase.GetStringValue("tms_Description")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("tms_Description") <> value) Then
                MyBase.SetStringValue("tms_Description", value)
                NotifyPropertyChanged("tms_Description")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_ShowTab]
    ''' </summary>
    Public Property tms_ShowTab() As Boolean
        Get
            Return MyBase.GetBooleanValue("tms_ShowTab")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("tms_ShowTab") <> value) Then
                MyBase.SetBooleanValue("tms_ShowTab", value)
                NotifyPropertyChanged("tms_ShowTab")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Horizontal]
    ''' </summary>
    Public Property tms_Horizontal() As Boolean
        Get
            Return MyBase.GetBooleanValue("tms_Horizontal")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("tms_Horizontal") <> value) Then
                MyBase.SetBooleanValue("tms_Horizontal", value)
                NotifyPropertyChanged("tms_Horizontal")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_Active]
    ''' </summary>
    Public Property tms_Active() As Boolean
        Get
            Return MyBase.GetBooleanValue("tms_Active")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("tms_Active") <> value) Then
                MyBase.SetBooleanValue("tms_Active", value)
                NotifyPropertyChanged("tms_Active")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [TileMenuSub.tms_ActiveCategories]
    ''' </summary>
    Public Property tms_ActiveCategories() As Integer
        Get
            Return MyBase.GetIntegerValue("tms_ActiveCategories")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("tms_ActiveCategories") <> value) Then
                MyBase.SetIntegerValue("tms_ActiveCategories", value)
                NotifyPropertyChanged("tms_ActiveCategories")
            End If
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Calls the base without a DataRow. Whether LinkedDataRow is then Nothing, and so which branch
    ''' ToString takes, is decided by ExtDataRowMapper.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' getSubmenu and getSubmenus use this form to wrap each fetched row.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub


End Class
