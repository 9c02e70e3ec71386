''' <summary>
''' Holds one module record as plain properties with no logic: ID, type, module name and argument,
''' color, icon, names, description, and standalone, docked and active flags; mdl_Code is nullable,
''' so an absent code is Nothing rather than zero.
''' </summary>
Public Class ModulesDto
    Public Property mdl_ID As Integer
    Public Property mdl_Type As Integer
    Public Property mdl_ModuleName As String
    Public Property mdl_ModuleArgument As String
    Public Property mdl_Code As Integer?
    Public Property mdl_Color As Integer
    Public Property mdl_IconName As String
    Public Property mdl_Name As String
    Public Property mdl_NameShort As String
    Public Property mdl_Description As String
    Public Property mdl_Standalone As Boolean
    Public Property mdl_Docked As Boolean
    Public Property mdl_Active As Boolean
    Public Property mdl_ActiveCategories As Integer
End Class
