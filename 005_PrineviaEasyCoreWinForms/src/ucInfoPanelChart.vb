' A user control shows a title, a subtitle, a 3D pie chart built from one chosen set of wedges,
' and an optional 76x76 icon near its bottom-left corner. Assigning WedgeSets plots the first set.
' When there are several sets, it also offers them in the lookup editor, whose change handler
' plots the picked set through SetData. SetData raises GetWedges for a set whose wedge list is
' missing or empty, so the host can supply the wedges only when needed. Three paint handlers draw
' the same icon, each shifted by its surface's offset, so the image lands on the same spot over
' the control and its panels.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports Prinevia.Common

Public Class ucInfoPanelChart

    ''' <summary>
    ''' Raised only by SetData, for a set that has no wedges yet. The set's Wedges property is
    ''' passed ByRef, so a handler may fill the list or assign a new one, and Visual Basic writes it
    ''' back to the set after the call.
    ''' </summary>
    Public Event GetWedges(ByVal setID As Integer, ByRef wedges As BindingList(Of Wedge))

    ''' <summary>
    ''' Title and SubTitle store nothing themselves; they read and write the label text directly.
    ''' </summary>
    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property SubTitle() As String
        Get
            Return lblSubTitle.Text
        End Get
        Set(ByVal value As String)
            lblSubTitle.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property IconType As IconTypes = ucInfoPanelChart.IconTypes.NoIcon

    Private m_WedgeSets As BindingList(Of WedgeSet)

    <System.ComponentModel.Browsable(False)>
    Public Property WedgeSets() As BindingList(Of WedgeSet)
        Get
            Return m_WedgeSets
        End Get
        Set(ByVal value As BindingList(Of WedgeSet))
            m_WedgeSets = value
            If m_WedgeSets IsNot Nothing Then
                If m_WedgeSets.Count() = 1 Then
                    lueSetKeuze.Properties.DataSource = Nothing
                    lueSetKeuze.Visible = False
                ElseIf m_WedgeSets.Count() > 1 Then
                    lueSetKeuze.Visible = True
                    lueSetKeuze.Properties.DataSource = m_WedgeSets
                    lueSetKeuze.EditValue = m_WedgeSets.Item(0).ID
                End If

                If m_WedgeSets.Count() > 0 Then
                    SetData(m_WedgeSets.Item(0))
                Else
                    SetData(Nothing)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the points of series 0 from the set's wedges. Nothing, or a set that still has no
    ''' wedges after GetWedges, just clears the points. The series view must be a Pie3DSeriesView,
    ''' or the casts below throw.
    ''' </summary>
    Private Sub SetData(ByVal wedgeSet As WedgeSet)
        If wedgeSet IsNot Nothing Then
            Dim nrOfNonZeroWedges As Integer = 0
            If wedgeSet.Wedges Is Nothing OrElse wedgeSet.Wedges.Count() = 0 Then
                RaiseEvent GetWedges(wedgeSet.ID, wedgeSet.Wedges)
            End If

            If wedgeSet.Wedges IsNot Nothing AndAlso wedgeSet.Wedges.Count() > 0 Then
                ChartControl1.Series(0).Points.Clear()
                For Each wedge As Wedge In wedgeSet.Wedges
                    Dim nextWedge As SeriesPoint = New SeriesPoint(wedge.Name, Convert.ToDouble(wedge.Percentage))
                    ' Zero or negative percentages become 0.0001, so the point keeps a slice; only
                    ' positive values are counted.
                    If wedge.Percentage > 0 Then
                        nrOfNonZeroWedges += 1
                    Else
                        ' Punt moet toch in de chart getoond worden. Bijvoorbeeld bij een toch al zeer lage waarde.
                        nextWedge.Values(0) = 0.0001
                    End If
                    ChartControl1.Series(0).Points.Add(nextWedge)
                Next
                ' Slices are exploded only when at least two are positive. For example, 60, 40, 0
                ' counts 2 and explodes, while 100, 0, 0 counts 1 and draws as a whole pie.
                If nrOfNonZeroWedges <= 1 Then
                    CType(ChartControl1.Series(0).View, Pie3DSeriesView).ExplodeMode = PieExplodeMode.None
                Else
                    CType(ChartControl1.Series(0).View, Pie3DSeriesView).ExplodeMode = PieExplodeMode.All
                End If
            Else
                ChartControl1.Series(0).Points.Clear()
            End If
        Else
            ChartControl1.Series(0).Points.Clear()
        End If
        ' Needed so the chart redraws after its point collection changed.
        ChartControl1.RefreshData()

    End Sub

    ''' <summary>
    ''' ID is what the lookup matches EditValue against; if IDs repeat, the first matching set wins.
    ''' </summary>
    Public Class WedgeSet
        Public Property Name As String = "Wedge Set"
        Public Property ID As Integer = 0
        Public Property Wedges As BindingList(Of Wedge)
    End Class

    Public Class Wedge

        Public Property Name As String = "Wedge"
        ''' <summary>
        ''' Plotted as the raw slice value.
        ''' </summary>
        Public Property Percentage As Decimal = 0
    End Class

    '' Getekende methode zodat we alleen het icoon tekenen en er geen fouten zijn in de formulieren
    Private Sub ucInfoPanelChart_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws in the control's own coordinates, so the icon's bottom edge sits on the control's
        ' bottom edge at x 0.
        If Me.IconType <> ucInfoPanelChart.IconTypes.NoIcon Then
            Dim KeuzeIcon As System.Drawing.Image = Me.getIconImage(Me.IconType)
            If KeuzeIcon IsNot Nothing Then
                e.Graphics.DrawImage(KeuzeIcon, 0, Me.Height - KeuzeIcon.Height, KeuzeIcon.Width, KeuzeIcon.Height)
                ' The image is disposed right after drawing; each paint fetches a new one through
                ' getIconImage.
                KeuzeIcon.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Getekende methode zodat we alleen het icoon tekenen en er geen fouten zijn in de formulieren
    ''' </summary>
    Private Sub pnlContent_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlContent.Paint
        If Me.IconType <> ucInfoPanelChart.IconTypes.NoIcon Then
            Dim KeuzeIcon As System.Drawing.Image = Me.getIconImage(Me.IconType)


            If Me.IconType = ucInfoPanelChart.IconTypes.Pie_Chart Then
                If KeuzeIcon IsNot Nothing Then KeuzeIcon.Dispose()
                KeuzeIcon = My.Resources.IP_PieChart_76x76
            End If

            'coordinatent van de locatie waar we op de control willen tekenen naar coordinaten die relatief zijn aan de
            'parent control Me
            Dim inParentLocationX As Integer = Me.pnlContent.PointToScreen(New Point(0, 0)).X - Me.PointToScreen(New Point(0, 0)).X
            ' With the designer sizes the panel sits at x 19, y 23 with height 373. The icon is
            ' drawn at x -19 and y 392 minus its height, so it lines up with the control's own
            ' drawing near its bottom-left corner.
            Dim inParentLocationY As Integer = Me.pnlContent.PointToScreen(New Point(0, 0)).Y - Me.PointToScreen(New Point(0, 0)).Y

            If KeuzeIcon IsNot Nothing Then
                ' The panel's offset is subtracted because this Graphics uses panel coordinates.
                ' With the panel at 10, 40 inside a control 300 high, a 76-high icon goes to x
                ' -10, y 300 - 76 - 40 = 184. That is point 0, 224 of the control, matching
                ' ucInfoPanelChart_Paint.
                e.Graphics.DrawImage(KeuzeIcon, 0 - inParentLocationX, Me.Height - KeuzeIcon.Height - inParentLocationY, KeuzeIcon.Width, KeuzeIcon.Height)
                KeuzeIcon.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Getekende methode zodat we alleen het icoon tekenen en er geen fouten zijn in de formulieren
    ''' </summary>
    Private Sub TableLayoutPanel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles tlpContent.Paint
        ' Same drawing as pnlContent_Paint, but in tlpContent's coordinates, so the part of the
        ' icon that falls inside the table layout is drawn there too.
        If Me.IconType <> ucInfoPanelChart.IconTypes.NoIcon Then
            Dim KeuzeIcon As System.Drawing.Image = Me.getIconImage(Me.IconType)


            If Me.IconType = ucInfoPanelChart.IconTypes.Pie_Chart Then
                If KeuzeIcon IsNot Nothing Then KeuzeIcon.Dispose()
                KeuzeIcon = My.Resources.IP_PieChart_76x76
            End If

            'coordinatent van de locatie waar we op de control willen tekenen naar coordinaten die relatief zijn aan de
            'parent control Me
            Dim inParentLocationX As Integer = tlpContent.PointToScreen(New Point(0, 0)).X - Me.PointToScreen(New Point(0, 0)).X
            Dim inParentLocationY As Integer = tlpContent.PointToScreen(New Point(0, 0)).Y - Me.PointToScreen(New Point(0, 0)).Y

            If KeuzeIcon IsNot Nothing Then
                e.Graphics.DrawImage(KeuzeIcon, 0 - inParentLocationX, Me.Height - KeuzeIcon.Height - inParentLocationY, KeuzeIcon.Width, KeuzeIcon.Height)
                KeuzeIcon.Dispose()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Maps an icon type to its 76x76 resource image; NoIcon and any value not listed return
    ''' Nothing. The switch reads Me.IconType, which is also the value every caller passes in.
    ''' </summary>
    Private Function getIconImage(ByVal selectedIconType As ucInfoPanelChart.IconTypes) As System.Drawing.Image
        Dim returnValue As System.Drawing.Image = Nothing
        Select Case Me.IconType
            Case ucInfoPanelChart.IconTypes.Box_Closed_Questionmark
                returnValue = My.Resources.IP_box_white_surprise_76x76
            Case ucInfoPanelChart.IconTypes.Box_Open_Pencil
                returnValue = My.Resources.IP_box_edit_76x76
            Case ucInfoPanelChart.IconTypes.Cubes
                returnValue = My.Resources.IP_Cubes_76x76
            Case ucInfoPanelChart.IconTypes.Folder_Euro
                returnValue = My.Resources.IP_FolderEuro_76x76
            Case ucInfoPanelChart.IconTypes.Globe
                returnValue = My.Resources.IP_earth2_76x76
            Case ucInfoPanelChart.IconTypes.Money
                returnValue = My.Resources.IP_Money_76x76
            Case ucInfoPanelChart.IconTypes.Percentage
                returnValue = My.Resources.IP_percent_76x76
            Case ucInfoPanelChart.IconTypes.Pie_Chart
                returnValue = My.Resources.IP_PieChart_76x76
        End Select
        Return returnValue
    End Function

    ''' <summary>
    ''' Zero is NoIcon, which is also the property's default, so a control with no icon chosen draws
    ''' nothing.
    ''' </summary>
    Public Enum IconTypes
        NoIcon = 0
        Pie_Chart = 1
        Money = 2
        Cubes = 3
        Percentage = 4
        Globe = 5
        Folder_Euro = 6
        Box_Open_Pencil = 7
        Box_Closed_Questionmark = 8
    End Enum

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' SupportsTransparentBackColor must be set before BackColor becomes Color.Transparent, or
        ' the BackColor setter rejects that color. Double buffering reduces flicker when the icon
        ' is repainted.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.BackColor = Color.Transparent

    End Sub

    Private Sub lueSetKeuze_EditValueChanged(sender As Object, e As EventArgs) Handles lueSetKeuze.EditValueChanged
        ' Finds the set whose ID equals the edit value, converted with
        ' ConvertFunctions.FixDBNullInt with 0 as its default. If no set matches, the chart stays
        ' as it is. The data source must be the BindingList(Of WedgeSet) that the WedgeSets setter
        ' assigns when there are several sets.
        Dim selectedWedgeSet As WedgeSet = Linq.Enumerable.FirstOrDefault(CType(lueSetKeuze.Properties.DataSource, BindingList(Of WedgeSet)), Function(item As WedgeSet) item.ID = ConvertFunctions.FixDBNullInt(lueSetKeuze.EditValue, 0))
        If selectedWedgeSet IsNot Nothing Then
            SetData(selectedWedgeSet)
        End If

    End Sub
End Class
