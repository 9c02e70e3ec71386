' Declares fields and events for the ucDiensten user control, which derives from
' UcBaseFunctionkeysDevX: DevExpress grid controls with their grid views, two check-box repository
' editors, and two events typed by the RDW transaction handler delegates. All are declared
' WithEvents or as events, so handler methods elsewhere in the partial class can attach through
' Handles clauses.
Imports Prinevia.Common.Base
Imports Prinevia.Common.Utils
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.Generic
Imports Prinevia.KentekenCard
Imports Prinevia.Lib.Base
Imports Prinevia.QuickORM
Imports Prinevia.RDW
Imports Prinevia.RDW.Essentials
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking
Imports Prinevia.RDW.Essentials.IJZER
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports Prinevia.EasyCore.WinForms.EasyControls.EasyDialog
Imports Prinevia.Common.Logging

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX


#Region "Variable, properties & events declarations"

#Region " Variable & properties"
#End Region

#Region "Properties"
    ''' <summary>
    ''' WithEvents wires any Handles clause for these fields when a field is assigned, and moves the
    ''' handlers if the field is later reassigned.
    ''' </summary>
    Protected WithEvents GridView49 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents ORxOpvragenOpenstaandeVerkopen_Overzicht As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GridView51 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Repository items are in-place grid editors, and one instance can serve several columns as
    ''' their check-box editor.
    ''' </summary>
    Private WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Public WithEvents ORxOpvragenOpenstaandeAankopen_Overzicht As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GridView47 As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Public WithEvents gcORxOpvragenOpenstaandeAankopen As Prinevia.EasyCore.WinForms.EasyControls.GridControl
    Protected WithEvents GridView48 As DevExpress.XtraGrid.Views.Grid.GridView
#End Region

#Region "Events"
    ''' <summary>
    ''' Shadows hides any base member with this name, so subscribers holding only a base-class
    ''' reference do not receive events raised here.
    ''' </summary>
    Public Shadows Event _RDWTransactie As _RDWTransactieEventHandler
    Public Shadows Event _RDWTransactieAPK As _RDWTransactieAPKEventHandler

#End Region

#End Region
End Class
