' Maps rows of the TileMenu table onto typed properties and offers two ways to read them. The
' shared functions run one query per call and return either detached wrapper objects or group
' numbers; they keep no state. The instance functions form a connected workflow. GetTilesConnected
' must run first, because it stores the connection string and the loaded data set in the two
' fields that NewRow, AddRow and Update read. Without that call, NewRow returns Nothing and AddRow
' and Update do nothing.
Imports Prinevia.QuickORM
Imports Prinevia.Generic

<Serializable()> _
Public Class DboTileMenuRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboTileMenuRow)
    ''' <summary>
    ''' Set by GetTilesConnected and read by NewRow, AddRow and Update; it stays Nothing until that
    ''' call returns a data set.
    ''' </summary>
    Private m_DS As ExtDataSet = Nothing
    ''' <summary>
    ''' NewRow only checks that this is non-empty; every query in this class takes its connection
    ''' string as an argument instead.
    ''' </summary>
    Private m_ConnectionString As String = ""

    ''' <summary>
    ''' Returns each distinct tm_Group among the tiles whose tm_ParentID equals parentId. GROUP BY
    ''' collapses duplicates, so three tiles in group 2 and one in group 5 give two entries, 2 and
    ''' 5. There is no ORDER BY, so the database decides their sequence, and the list is empty when
    ''' nothing matches.
    ''' </summary>
    Public Shared Function GetGroupsForID(ByVal connectionString As String, ByVal parentId As Integer) As List(Of Integer)
        Dim rtn As New List(Of Integer)
        Dim Sql As String = ""
        AddStr(Sql, "SELECT     tm_Group")
        AddStr(Sql, "FROM         TileMenu")
        AddStr(Sql, "WHERE     (tm_ParentID = @id)")
        AddStr(Sql, "GROUP BY tm_Group")
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(Sql, False, connectionString)
        cmd.AddSqlParameter("id", parentId)
        Dim dt As DataTable = cmd.GetDataTable
        If dt IsNot Nothing Then
            Dim dr As DataRow
            For Each dr In dt.Rows
                ' A NULL group goes through FixDBNullInt with fallback 0, so it appears in the
                ' list as 0.
                rtn.Add(FixDBNullInt(dr("tm_Group"), 0))
            Next
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Loads every tile, sorted by tm_ID and then tm_ParentID, each wrapped around its own DataRow;
    ''' when there are no rows or the table is Nothing, the list is empty.
    ''' </summary>
    Public Shared Function GetTiles(ByVal connectionString As String) As List(Of DboTileMenuRow)
        Dim rtn As New List(Of DboTileMenuRow)
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(
            "SELECT * FROM TileMenu ORDER BY tm_ID, tm_ParentID", False, connectionString)
        Dim dt As DataTable = cmd.GetDataTable
        If dt IsNot Nothing Then
            Dim dr As DataRow
            For Each dr In dt.Rows
                rtn.Add(New DboTileMenuRow(dr))
            Next
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Returns the children of one parent in tm_SortingID order, or an empty list when the parent
    ''' has none.
    ''' </summary>
    Public Shared Function GetTilesByParent(ByVal connectionString As String, ByVal parentID As Integer) As List(Of DboTileMenuRow)
        Dim rtn As New List(Of DboTileMenuRow)
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(
            "SELECT * FROM TileMenu WHERE tm_ParentID = @id ORDER BY tm_SortingID", False, connectionString)
        cmd.AddSqlParameter("id", parentID)
        Dim dt As DataTable = cmd.GetDataTable()
        If dt IsNot Nothing Then
            Dim dr As DataRow
            For Each dr In dt.Rows
                rtn.Add(New DboTileMenuRow(dr))
            Next
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Looks up one tile by tm_ID and returns Nothing rather than throwing when no row matches.
    ''' </summary>
    Public Shared Function GetTile(ByVal connectionString As String, ByVal id As Integer) As DboTileMenuRow
        Dim rtn As DboTileMenuRow = Nothing
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(
            "SELECT * FROM TileMenu WHERE tm_ID = @id", False, connectionString)
        cmd.AddSqlParameter("id", id)
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If dr IsNot Nothing Then
            rtn = New DboTileMenuRow(dr)
        End If
        Return rtn
    End Function

#Region " ORM Functions "

    ''' <summary>
    ''' Besides returning the first table, keeps the whole data set and the connection string on
    ''' this instance, so later NewRow, AddRow and Update calls work on the same rows. It sorts by
    ''' tm_SortingID, unlike GetTiles. Calling it again replaces the held data set, so Update no
    ''' longer reaches changes made in the old one.
    ''' </summary>
    Public Function GetTilesConnected(ByVal connectionString As String) As DataTable
        Dim rtn As DataTable
        Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(
            "SELECT * FROM TileMenu ORDER BY tm_SortingID, tm_ParentID", False, connectionString)
        m_ConnectionString = connectionString
        m_DS = cmd.GetExtDataSet()
        If m_DS IsNot Nothing AndAlso m_DS.Tables(0) IsNot Nothing Then
            rtn = m_DS.Tables(0)
        Else
            rtn = Nothing
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Creates a row with the loaded table's schema but does not attach it; the result must be
    ''' passed to AddRow before Update can store it. Returns Nothing when GetTilesConnected has not
    ''' been called.
    ''' </summary>
    Public Function NewRow() As DboTileMenuRow
        Dim rtn As DboTileMenuRow = Nothing
        If Not String.IsNullOrEmpty(m_ConnectionString) Then
            If m_DS IsNot Nothing AndAlso m_DS.Tables(0) IsNot Nothing Then
                rtn = New DboTileMenuRow(m_DS.Tables(0).NewRow())
            End If
        End If
        Return rtn
    End Function

    Public Sub AddRow(ByVal row As DboTileMenuRow)
        ' Werkt alleen wanneer deze class gebruikt wordt
        ' als strongly typed ORM class.
        If m_DS IsNot Nothing Then
            ' Rows created with the parameterless constructor have no linked DataRow and are
            ' skipped without an error.
            If row.LinkedDataRow IsNot Nothing Then
                m_DS.Tables(0).Rows.Add(row.LinkedDataRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the held data set's pending changes to ExtDataSet.Update; before GetTilesConnected
    ''' has run, this does nothing.
    ''' </summary>
    Public Sub Update()
        If m_DS IsNot Nothing Then
            m_DS.Update()
        End If
    End Sub

    ''' <summary>
    ''' Computes the next id as the highest tm_ID plus one. ISNULL turns an empty table into 0, so
    ''' the first id is 1, and a highest id of 41 gives 42. The id is only computed here, not
    ''' inserted.
    ''' </summary>
    Public Shared Function GetNewID(ByVal connectionString As String) As Integer
        Return New Prinevia.QuickORM.ExtSqlCommand(
            "select isnull(max([tm_ID]), 0) + 1 as nr from [TileMenu]", False, connectionString).GetFirstDataRow()("nr")
    End Function
#End Region

    ''' <summary>
    ''' Each setter writes to the column and raises a change notification only when the value
    ''' differs, so assigning the current value fires no event; all the properties below follow this
    ''' pattern.
    ''' </summary>
    Public Property tm_ID() As Integer
        Get
            Return GetIntegerValue("tm_ID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_ID") <> value Then
                SetIntegerValue("tm_ID", value)
                NotifyPropertyChanged("tm_ID")
            End If
        End Set
    End Property

    Public Property tm_ParentID() As Integer
        Get
            Return GetIntegerValue("tm_ParentID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_ParentID") <> value Then
                SetIntegerValue("tm_ParentID", value)
                NotifyPropertyChanged("tm_ParentID")
            End If
        End Set
    End Property

    Public Property tm_SortingID() As Integer
        Get
            Return GetIntegerValue("tm_SortingID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_SortingID") <> value Then
                SetIntegerValue("tm_SortingID", value)
                NotifyPropertyChanged("tm_SortingID")
            End If
        End Set
    End Property

    Public Property tm_Group() As Integer
        Get
            Return GetIntegerValue("tm_Group")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_Group") <> value Then
                SetIntegerValue("tm_Group", value)
                NotifyPropertyChanged("tm_Group")
            End If
        End Set
    End Property

    Public Property tm_TileSize() As Integer
        Get
            Return GetIntegerValue("tm_TileSize")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_TileSize") <> value Then
                SetIntegerValue("tm_TileSize", value)
                NotifyPropertyChanged("tm_TileSize")
            End If
        End Set
    End Property

    Public Property tm_SubMenuID() As Integer
        Get
            Return GetIntegerValue("tm_SubMenuID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_SubMenuID") <> value Then
                SetIntegerValue("tm_SubMenuID", value)
                NotifyPropertyChanged("tm_SubMenuID")
            End If
        End Set
    End Property

    Public Property tm_ModuleID() As Integer
        Get
            Return GetIntegerValue("tm_ModuleID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("tm_ModuleID") <> value Then
                SetIntegerValue("tm_ModuleID", value)
                NotifyPropertyChanged("tm_ModuleID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Leaves the mapper without a DataRow; such an instance can still call GetTilesConnected,
    ''' which is how the connected workflow starts.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Passes the row to the base mapper; rows built by NewRow come through here, and AddRow later
    ''' reaches them through LinkedDataRow.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
