' Maps one row of the Modules table onto typed properties, each reading and writing the column
' named by its string key through the base mapper's typed getters and setters. Every setter
' compares against the current column value first, and only writes and raises a change
' notification when the value differs, so assigning an unchanged value stays silent. Two shared
' functions run SQL through ExtSqlCommand with a caller-supplied connection string: one fetches a
' single row by ID, the other all rows ordered by name, and both wrap each returned DataRow in a
' new instance. ToString builds a display label from the name columns when a data row is linked.
Imports Prinevia.QuickORM
Imports Prinevia.GenericResources
Imports Prinevia.EasyCore

<Serializable>
Public Class DboModulesRow
    Inherits ExtDataRowMapper(Of DboModulesRow)

#Region "Instance Properties"

    ''' <summary>
    ''' The string literal, not the property name, selects the column, so a renamed column must be
    ''' updated in the getter, the setter comparison, the write and the notification alike.
    ''' </summary>
    Public Property mdl_ID As Int32
        Get
            Return GetIntegerValue("mdl_ID")
        End Get
        Set(Value As Int32)
            ' Reading before writing keeps listeners from receiving change notifications for
            ' assignments that leave the column as it was.
            If GetIntegerValue("mdl_ID") <> Value Then
                SetIntegerValue("mdl_ID", Value)
                NotifyPropertyChanged("mdl_ID")
            End If
        End Set
    End Property

    Public Property mdl_Type As Int32
        Get
            Return GetIntegerValue("mdl_Type")
        End Get
        Set(Value As Int32)
            If GetIntegerValue("mdl_Type") <> Value Then
                SetIntegerValue("mdl_Type", Value)
                NotifyPropertyChanged("mdl_Type")
            End If
        End Set
    End Property

    Public Property mdl_ModuleName As String
        Get
            Return GetStringValue("mdl_ModuleName")
        End Get
        Set(Value As String)
            ' VB's string <> treats Nothing and "" as equal, so assigning "" to a column whose
            ' current string is Nothing neither writes nor notifies.
            If GetStringValue("mdl_ModuleName") <> Value Then
                SetStringValue("mdl_ModuleName", Value)
                NotifyPropertyChanged("mdl_ModuleName")
            End If
        End Set
    End Property

    Public Property mdl_ModuleArgument As String
        Get
            Return GetStringValue("mdl_ModuleArgument")
        End Get
        Set(Value As String)
            If GetStringValue("mdl_ModuleArgument") <> Value Then
                SetStringValue("mdl_ModuleArgument", Value)
                NotifyPropertyChanged("mdl_ModuleArgument")
            End If
        End Set
    End Property

    Public Property mdl_Code As Int32
        Get
            Return GetIntegerValue("mdl_Code")
        End Get
        Set(Value As Int32)
            If GetIntegerValue("mdl_Code") <> Value Then
                SetIntegerValue("mdl_Code", Value)
                NotifyPropertyChanged("mdl_Code")
            End If
        End Set
    End Property

    Public Property mdl_Color As Int32
        Get
            Return GetIntegerValue("mdl_Color")
        End Get
        Set(Value As Int32)
            If GetIntegerValue("mdl_Color") <> Value Then
                SetIntegerValue("mdl_Color", Value)
                NotifyPropertyChanged("mdl_Color")
            End If
        End Set
    End Property

    Public Property mdl_IconName As String
        Get
            Return GetStringValue("mdl_IconName")
        End Get
        Set(Value As String)
            If GetStringValue("mdl_IconName") <> Value Then
                SetStringValue("mdl_IconName", Value)
                NotifyPropertyChanged("mdl_IconName")
            End If
        End Set
    End Property

    Public Property mdl_Name As String
        Get
            Return GetStringValue("mdl_Name")
        End Get
        Set(Value As String)
            If GetStringValue("mdl_Name") <> Value Then
                SetStringValue("mdl_Name", Value)
                NotifyPropertyChanged("mdl_Name")
            End If
        End Set
    End Property

    Public Property mdl_NameShort As String
        Get
            Return GetStringValue("mdl_NameShort")
        End Get
        Set(Value As String)
            If GetStringValue("mdl_NameShort") <> Value Then
                SetStringValue("mdl_NameShort", Value)
                NotifyPropertyChanged("mdl_NameShort")
            End If
        End Set
    End Property

    Public Property mdl_Description As String
        Get
            Return GetStringValue("mdl_Description")
        End Get
        Set(Value As String)
            If GetStringValue("mdl_Description") <> Value Then
                SetStringValue("mdl_Description", Value)
                NotifyPropertyChanged("mdl_Description")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Boolean columns follow the same compare, write and notify sequence as the integer and
    ''' string columns above.
    ''' </summary>
    Public Property mdl_Standalone As Boolean
        Get
            Return GetBooleanValue("mdl_Standalone")
        End Get
        Set(Value As Boolean)
            If GetBooleanValue("mdl_Standalone") <> Value Then
                SetBooleanValue("mdl_Standalone", Value)
                NotifyPropertyChanged("mdl_Standalone")
            End If
        End Set
    End Property

    Public Property mdl_Docked As Boolean
        Get
            Return GetBooleanValue("mdl_Docked")
        End Get
        Set(Value As Boolean)
            If GetBooleanValue("mdl_Docked") <> Value Then
                SetBooleanValue("mdl_Docked", Value)
                NotifyPropertyChanged("mdl_Docked")
            End If
        End Set
    End Property

    Public Property mdl_Active As Boolean
        Get
            Return GetBooleanValue("mdl_Active")
        End Get
        Set(Value As Boolean)
            If GetBooleanValue("mdl_Active") <> Value Then
                SetBooleanValue("mdl_Active", Value)
                NotifyPropertyChanged("mdl_Active")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Int32 column like mdl_Type and mdl_Code, with no interpretation applied
    ''' here.
    ''' </summary>
    Public Property mdl_ActiveCategories As Int32
        Get
            Return GetIntegerValue("mdl_ActiveCategories")
        End Get
        Set(Value As Int32)
            If GetIntegerValue("mdl_ActiveCategories") <> Value Then
                SetIntegerValue("mdl_ActiveCategories", Value)
                NotifyPropertyChanged("mdl_ActiveCategories")
            End If
        End Set
    End Property

#End Region

#Region "Constructors and Initializers"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Hands the source row to the base mapper, and every property accessor then reads and writes
    ''' that row's columns.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

#End Region

#Region "Public Shared Functions"
    ''' <summary>
    ''' Load a single module record into a DboModulesRow, 
    ''' filtered based on parameter <paramref name="id"/>.
    ''' </summary>
    Public Shared Function GetModule(connectionString As String, id As Integer) As DboModulesRow
        Dim row As DboModulesRow = Nothing
        ' The ID travels as the @id parameter instead of being concatenated into the SQL text.
        Dim mycmd As New ExtSqlCommand("SELECT * FROM Modules WHERE mdl_ID = @id", False, connectionString)
        mycmd.AddSqlParameter("id", id)
        Dim dr As DataRow
        ' Only the first returned row is used; when no module has this ID, dr stays Nothing and
        ' the function returns Nothing, so callers must check the result.
        dr = mycmd.GetFirstDataRow
        If dr IsNot Nothing Then
            row = New DboModulesRow(dr)
        End If

        Return row
    End Function

    ''' <summary>
    ''' Returns an empty list, never Nothing, when GetDataTable yields Nothing or a table without
    ''' rows.
    ''' </summary>
    Public Shared Function getModules(ByVal connectionString As String) As List(Of DboModulesRow)
        Dim mylist As New List(Of DboModulesRow)
        ' Sorting is done by the database on mdl_Name, so the list order follows the server's
        ' collation.
        Dim mycmd As New ExtSqlCommand("SELECT * FROM Modules ORDER BY mdl_Name", False, connectionString)
        Dim dt As DataTable = mycmd.GetDataTable
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                mylist.Add(New DboModulesRow(dr))
            Next
        End If

        Return mylist

    End Function

    Public Overrides Function ToString() As String
        ' An instance without a linked row has no columns to read, so it falls back to the base
        ' type's text.
        If LinkedDataRow Is Nothing Then
            Return MyBase.ToString
        Else
            ' Underscores in the display name become spaces and the module name is added in
            ' brackets, so mdl_Name "Sales_Orders" with mdl_ModuleName "OrderForm" gives "Sales
            ' Orders (OrderForm)".
            Return mdl_Name.Replace("_", " ") & " (" & mdl_ModuleName & ")"
        End If
    End Function
#End Region

End Class
