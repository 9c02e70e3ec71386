' Offers a pick list of APK defects in a DevExpress tree. The full tree is read once from the
' database into a cache, and that cache is filtered by vehicle kind, approval mode, inspection
' date and optional search text. Each new filtered list is rebound to the tree through the
' TreeNodeSelection setter. Clicking a leaf stores its defect, closes an owning popup editor and
' raises ItemSelected, while setting GebrekCode looks a defect up and focuses its node. Initialize
' must run before any filtering, because it is the only place the service is created.
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Public Class ucAPKGebrekenKeuze
    Implements INotifyPropertyChanged

    Private _APKGebrekService As ApkGebrekService = Nothing
    Private _ConnectionString As String
    ''' <summary>
    ''' Defaults used by the first filtering in Initialize: approval mode, the current time and
    ''' passenger car.
    ''' </summary>
    Private _IsGoedkeur As Boolean = True
    Private _ControleDatum As Date = Now()
    Private _Voertuigsoort As ApkGebrekVoertuigsoort = ApkGebrekVoertuigsoort.Personenauto
    Private _DisableNodeChangedEvent As Boolean = False

    ''' <summary>
    ''' An empty string means no text filter; CustomDrawNodeCell also highlights this text.
    ''' </summary>
    Private _SearchText As String = ""

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Public Event ItemSelected(sender As Object, selectedItem As ApkGebrekInfo)

    ''' <summary>
    ''' Every filter and code lookup reads this list; it is reloaded only by Initialize, by Reload,
    ''' or by GetTreeNodeSelection when it is still Nothing.
    ''' </summary>
    Private _TreeNodeCache As List(Of ApkGebrekTreeNode)

    ''' <summary>
    ''' GebrekCode finds tree nodes by their index in this list.
    ''' </summary>
    Private _TreeNodeSelection As List(Of ApkGebrekTreeNode)
    Private Property TreeNodeSelection As List(Of ApkGebrekTreeNode)
        Get
            Return _TreeNodeSelection
        End Get
        Set(value As List(Of ApkGebrekTreeNode))
            ' HACK: Mogelijk bug in DevExpress
            tlGebreken.DataSource = Nothing
            ' Forcing initialization after the rebind makes the nodes exist at once, so lookups
            ' such as FindNodeByID work right away.
            _TreeNodeSelection = value
            ApkGebrekTreeNodeBindingSource.DataSource = Me.TreeNodeSelection
            tlGebreken.DataSource = ApkGebrekTreeNodeBindingSource
            tlGebreken.RefreshDataSource()
            tlGebreken.ForceInitialize()
        End Set
    End Property

    Friend ReadOnly Property IsGoedkeur As Boolean
        Get
            Return _IsGoedkeur
        End Get
    End Property

    Friend ReadOnly Property Voertuigsoort As ApkGebrekVoertuigsoort
        Get
            Return _Voertuigsoort
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds without search text, but _SearchText keeps its value and still drives the highlight
    ''' until SearchText or Reload applies it again.
    ''' </summary>
    Public Sub SetControleSettings(isGoedkeur As Boolean, voertuigSoort As ApkGebrekVoertuigsoort, controleDatum As Date)
        _IsGoedkeur = isGoedkeur
        _Voertuigsoort = voertuigSoort
        _ControleDatum = controleDatum

        TreeNodeSelection = GetTreeNodeSelection(_Voertuigsoort, _IsGoedkeur, _ControleDatum)
    End Sub

    Public Sub New()
        MyBase.new()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The parameterless constructor leaves the control without a service until Initialize is
    ''' called.
    ''' </summary>
    Public Sub New(connectionString As String)
        Me.New()

        Initialize(connectionString)
    End Sub

    Public Sub Initialize(connectionString As String)
        _ConnectionString = connectionString
        _APKGebrekService = New ApkGebrekService(_ConnectionString)
        ' The cache must be loaded before the settings filter it; the current field values are
        ' passed back in, so the first load uses the defaults.
        GetTreeNodeCache()

        SetControleSettings(_IsGoedkeur, _Voertuigsoort, _ControleDatum)
    End Sub

    ''' <summary>
    ''' Unlike SetControleSettings, this keeps the search text filter.
    ''' </summary>
    Public Sub Reload()
        GetTreeNodeCache()
        UpdateTreeNodeSelection()
    End Sub

    Private Sub GetTreeNodeCache()
        _TreeNodeCache = _APKGebrekService.GetGebrekTreeFromDb()
    End Sub

    ''' <summary>
    ''' Searches the whole cache, so a defect hidden by the filters still gets a text; for example,
    ''' Omschrijving "Lek" with Artikelnummer "5.1" gives "Lek (5.1)".
    ''' </summary>
    Public Function GetDisplayText(gebrekCode As String) As String
        If _APKGebrekService Is Nothing Then
            Return ""
        End If

        Dim gebrekInfo = GetGebrekInfo(gebrekCode)
        If gebrekInfo Is Nothing Then
            Return ""
        End If

        Return gebrekInfo.Omschrijving & " (" & gebrekInfo.Artikelnummer & ")"
    End Function

    Protected Sub NotifyPropertyChanged(info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Highlights the first case-insensitive match in gold. For example, the cell "Remleiding lek"
    ''' with search "LEK" gives index 11. Because IndexOf returns 0 for an empty search string,
    ''' every cell is drawn here when there is no search.
    ''' </summary>
    Private Sub tlGebreken_CustomDrawNodeCell(sender As Object, e As CustomDrawNodeCellEventArgs) Handles tlGebreken.CustomDrawNodeCell
        Dim match = e.CellText.ToLower().IndexOf(_SearchText.ToLower)
        If match >= 0 Then
            Dim r = e.Bounds
            r.Offset(New Point(3, 0))
            e.Cache.Paint.DrawMultiColorString(e.Cache, r, e.CellText, _SearchText, e.Appearance, Color.Black, Color.Gold, False, match)
            e.Handled = True
        End If
    End Sub

    Private Sub tlGebreken_NodeClick(e As EasyCore.WinForms.TreeList.NodeClickEventArgs) Handles tlGebreken.NodeClick
        ' Only leaves that carry defect info count as a choice; clicks on group nodes do nothing
        ' else.
        If e.Node.Selected Then
            Dim gebrekInfo = CType(e.Node.Item(colGebrekInfo), ApkGebrekInfo)
            If Not e.Node.HasChildren AndAlso (gebrekInfo IsNot Nothing) Then
                '
                ' Node is a leaf, and therefore a selectable item, and gebrekinfo is attached
                '
                _SelectedItem = gebrekInfo
                ' These fields are set directly, so no PropertyChanged is raised here; listeners
                ' get ItemSelected instead.
                _GebrekCode = gebrekInfo.Code

                If TypeOf Me.Parent Is PopupContainerControl AndAlso CType(Me.Parent, PopupContainerControl)?.OwnerEdit IsNot Nothing Then
                    CType(Me.Parent, PopupContainerControl).OwnerEdit.ClosePopup()
                End If

                RaiseEvent ItemSelected(Me, SelectedItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Group nodes get a light blue row with black text, and leaves, which are the selectable
    ''' items, get a stronger blue with white text.
    ''' </summary>
    Private Sub tlGebreken_AfterFocusNode(sender As Object, e As NodeEventArgs) Handles tlGebreken.AfterFocusNode
        If e.Node IsNot Nothing Then
            If e.Node.HasChildren Then
                tlGebreken.Appearance.FocusedRow.BackColor = Color.FromArgb(255, 204, 229, 255)
                tlGebreken.Appearance.FocusedRow.ForeColor = Color.Black
                tlGebreken.Appearance.FocusedRow.Options.UseBackColor = True
                tlGebreken.Appearance.FocusedRow.Options.UseForeColor = True
            Else
                tlGebreken.Appearance.FocusedRow.BackColor = Color.FromArgb(255, 51, 153, 255)
                tlGebreken.Appearance.FocusedRow.ForeColor = Color.White
                tlGebreken.Appearance.FocusedRow.Options.UseBackColor = True
                tlGebreken.Appearance.FocusedRow.Options.UseForeColor = True
            End If
        End If
    End Sub

    Public Property SearchText As String
        Get
            Return _SearchText
        End Get
        Set(value As String)
            ' Assigning the same text neither rebinds the tree nor notifies.
            If _SearchText <> value Then
                _SearchText = value

                UpdateTreeNodeSelection()

                NotifyPropertyChanged(NameOf(SearchText))
            End If
        End Set
    End Property

    Private Sub UpdateTreeNodeSelection()
        If String.IsNullOrEmpty(_SearchText) Then
            TreeNodeSelection = GetTreeNodeSelection(_Voertuigsoort, _IsGoedkeur, _ControleDatum)
            Return
        End If

        TreeNodeSelection = GetTreeNodeSelection(_Voertuigsoort, _IsGoedkeur, _ControleDatum, _SearchText)
        ' With a search active, the tree is expanded fully so every match is visible.
        tlGebreken.ExpandAll()
    End Sub

    Dim _SelectedItem As ApkGebrekInfo
    Public ReadOnly Property SelectedItem() As ApkGebrekInfo
        Get
            Return _SelectedItem
        End Get
    End Property

    Dim _GebrekCode As String

    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property GebrekCode As String
        Get
            Return _GebrekCode
        End Get
        Set(value As String)
            ' Kept so that notifications go out only when the code really changes.
            Dim oldGebrekCode = _GebrekCode
            ' The lookup covers the whole cache, so a code that the current filters hide is found
            ' here. FindIndex then gives -1 for the node lookup below.
            _SelectedItem = GetGebrekInfo(value)
            If _SelectedItem Is Nothing Then
                ' An unknown or empty code clears the selection and the search without raising
                ' SearchText notification, and shows the collapsed filtered tree.
                _GebrekCode = ""
                _SearchText = ""
                TreeNodeSelection = GetTreeNodeSelection(_Voertuigsoort, _IsGoedkeur, _ControleDatum)
                tlGebreken.CollapseAll()
            Else
                ' Er is een gebrekinfo gevonden
                _GebrekCode = value

                tlGebreken.CollapseAll()
                Dim selectedNode = tlGebreken.FindNodeByID(TreeNodeSelection.FindIndex(Function(x) x.GebrekInfo?.Code = _GebrekCode))
                If selectedNode IsNot Nothing Then
                    tlGebreken.SetFocusedNode(selectedNode)
                    selectedNode.Expanded = True
                Else
                    ' This resets to the same state as an unknown code.
                    _GebrekCode = ""
                    _SearchText = ""
                    _SelectedItem = Nothing
                    TreeNodeSelection = GetTreeNodeSelection(_Voertuigsoort, _IsGoedkeur, _ControleDatum)
                    tlGebreken.CollapseAll()
                End If
            End If

            ' Both properties are notified together, because the selected item always follows the
            ' code.
            If _GebrekCode <> oldGebrekCode Then

                NotifyPropertyChanged(NameOf(GebrekCode))
                NotifyPropertyChanged(NameOf(SelectedItem))

            End If
        End Set
    End Property

    ''' <summary>
    ''' Passing Nothing as search text applies no text filter; the service from Initialize is needed
    ''' here.
    ''' </summary>
    Private Function GetTreeNodeSelection(voertuigsoort As ApkGebrekVoertuigsoort, isGoedkeur As Boolean, controleDatum As Date, Optional zoektekst As String = Nothing) As List(Of ApkGebrekTreeNode)
        If _TreeNodeCache Is Nothing Then
            GetTreeNodeCache()
        End If
        Return _APKGebrekService.SearchGebrekTree(_TreeNodeCache, voertuigsoort, isGoedkeur, controleDatum, zoektekst)
    End Function

    Private Function GetGebrekInfo(gebrekCode As String) As ApkGebrekInfo
        ' Returns Nothing when the cache is unloaded or no node has the code; nodes without defect
        ' info never match.
        Return _TreeNodeCache?.FirstOrDefault(Function(x) x.GebrekInfo?.Code = gebrekCode)?.GebrekInfo
    End Function
End Class
