' Declares the fields and events of a user control derived from UcBaseFunctionkeysDevX:
' DevExpress-style group, text, label, button, check and grid column controls, plus private state
' for a Diensten object, a cRDWVast object, a temp-file path and a user-settings object. It also
' declares four public events. Declaring the control, service and settings fields WithEvents lets
' methods of this partial class handle their events through Handles clauses.
Imports System.Windows.Forms
Imports Prinevia.RDW.Diensten
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms

Imports DevExpress.XtraPrinting
Imports Prinevia.EasyCore
Imports DevExpress.XtraEditors.Repository
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Control
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the Friend controls below, this group box is Private, so only code inside this class
    ''' can reach it.
    ''' </summary>
    Private WithEvents gcAPKMelding_Automatisch As EasyControls.GroupControl
    Friend WithEvents ORxOpvragenVoorraadstatus_Kenteken As EasyControls.TextEdit
    Friend WithEvents LabelControl230 As EasyControls.LabelControl
    Friend WithEvents LabelControl278 As EasyControls.LabelControl
    Friend WithEvents ORxOpvragenVoorraadstatus_Verwerk As EasyControls.SimpleButton
    Friend WithEvents GroupControl57 As EasyControls.GroupControl
    Friend WithEvents GridColumn13 As Columns.GridColumn
    Friend WithEvents GridColumn19 As Columns.GridColumn
    Friend WithEvents GridColumn16 As Columns.GridColumn
    Friend WithEvents GridColumn15 As Columns.GridColumn
    Friend WithEvents GridColumn17 As Columns.GridColumn
    Friend WithEvents GridColumn18 As Columns.GridColumn
    Friend WithEvents GridColumn20 As Columns.GridColumn
    Friend WithEvents GridColumn21 As Columns.GridColumn
    Friend WithEvents GridColumn22 As Columns.GridColumn
    Friend WithEvents GridColumn14 As Columns.GridColumn
    Friend WithEvents ORxInBedrijfsVrrd_WachtOpKeurenToestaan As EasyControls.CheckEdit

#Region "Private properties"
    ''' <summary>
    ''' Nothing until assigned, and Handles clauses on its events only fire once a Diensten instance
    ''' is assigned.
    ''' </summary>
    Private WithEvents m_RDWDiensten As Diensten
    Private m_RDW_Vast As cRDWVast
    Private m_PathTempFiles As String

    ''' <summary>
    ''' Created with the control, so it is not Nothing unless it is reassigned later.
    ''' </summary>
    Private WithEvents m_UserSettings As New myUserSettings
#End Region
#Region "Public properties"
    ''' <summary>
    ''' Only this class can raise these events, and outside code subscribes with AddHandler or
    ''' Handles.
    ''' </summary>
    Public Event UpdateKilometerstand As UpdateKilometerstandEventHandler
    Public Event UpdateKentekenGegevens As UpdateKentekenGegevensEventHandler
    Public Event _GetDefaultVoertuiggegevens As _GetDefaultVoertuiggegevensEventHandler
    Public Event _UserSettingsChanged As _UserSettingsChangedEventHandler

#End Region
    ''' <summary>
    ''' Defaults to False until it is set.
    ''' </summary>
    Private m_vB6Modus As Boolean


End Class
