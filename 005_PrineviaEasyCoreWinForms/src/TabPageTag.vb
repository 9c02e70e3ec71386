''' <summary>
''' Metadata stored in an XtraTabPage's Tag. ParentTabPage links a child page to its parent page,
''' which TabPageFunctions uses to find and select child pages.
''' </summary>
Public Class TabPageTag
    Public Property TileMenuID As Integer = 0
    Public Property HidePageOnClose As Boolean = True
    Public Property ResetFunctionkeys As Boolean = False
    Public Property GroupCaption As String = "Hoofdmenu"
    Public Property GroupIcon As Image = Nothing
    Public Property IsSubmenu As Boolean = False
    Public Property ModuleNaam As String
    Public Property ModuleArgumenten As String

    Public Property ParentTabPage As DevExpress.XtraTab.XtraTabPage
End Class
