' Builds a small info panel user control whose public properties pass straight through to its
' child labels and its percentage gauge, so a form sets text and gauge values without reaching
' into the child controls. An optional icon, chosen by IconType, is painted at the bottom-left
' corner of the control. The content panel and table layout cover that corner, so each of them
' paints the same icon shifted by its own offset from the control's origin, and the layers line up
' into one image.
Imports System.ComponentModel
Public Class ucInfoPanelSmall

    ''' <summary>
    ''' NoIcon turns off all icon painting; every other value maps to one 76x76 resource image in
    ''' getIconImage.
    ''' </summary>
    Public Enum IconTypes
        NoIcon
        Pie_Chart
        Money
        Cubes
        Percentage
        Globe
        Folder_Euro
        Box_Open_Pencil
        Box_Closed_Questionmark
    End Enum

#Region "Properties"

    ''' <summary>
    ''' Each property below reads and writes the child control directly and keeps no copy, so the
    ''' value here and the label's current text are always the same.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property Title As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(value As String)
            Me.lblTitle.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property TitleLeft As String
        Get
            Return Me.lblLinksTitel.Text
        End Get
        Set(value As String)
            Me.lblLinksTitel.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line1Left As String
        Get
            Return Me.lblLinksRegel1.Text
        End Get
        Set(value As String)
            Me.lblLinksRegel1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line2Left As String
        Get
            Return Me.lblLinksRegel2.Text
        End Get
        Set(value As String)
            Me.lblLinksRegel2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result1Left As String
        Get
            Return Me.lblLinksResultaat1.Text
        End Get
        Set(value As String)
            Me.lblLinksResultaat1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result2Left As String
        Get
            Return Me.lblLinksResultaat2.Text
        End Get
        Set(value As String)
            Me.lblLinksResultaat2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property TotalLeft As String
        Get
            Return Me.lblLinksTotaal.Text
        End Get
        Set(value As String)
            Me.lblLinksTotaal.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gauge settings are forwarded to igaLinksPercentage; the range of Percentage it accepts is
    ''' decided by that control.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property PercentageLeft As Decimal
        Get
            Return Me.igaLinksPercentage.Percentage
        End Get
        Set(value As Decimal)
            Me.igaLinksPercentage.Percentage = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageUseDirectionLeft As Boolean
        Get
            Return Me.igaLinksPercentage.UseDirection
        End Get
        Set(value As Boolean)
            Me.igaLinksPercentage.UseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseDirectionLeft As Boolean
        Get
            Return Me.igaLinksPercentage.ReverseDirection
        End Get
        Set(value As Boolean)
            Me.igaLinksPercentage.ReverseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseColorsLeft As Boolean
        Get
            Return Me.igaLinksPercentage.ReverseColors
        End Get
        Set(value As Boolean)
            Me.igaLinksPercentage.ReverseColors = value
        End Set
    End Property

    ''' <summary>
    ''' Hides or shows the whole gauge, not just its value.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property PercentageVisible As Boolean
        Get
            Return Me.igaLinksPercentage.Visible
        End Get
        Set(value As Boolean)
            Me.igaLinksPercentage.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' The only property with its own storage. Every paint handler reads it on each paint, and
    ''' NoIcon skips drawing.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property IconType As IconTypes = IconTypes.NoIcon

    ''' <summary>
    ''' Picks the resource image for the current icon type. A value with no case, such as NoIcon,
    ''' leaves oIcon as Nothing, which each caller checks before drawing.
    ''' </summary>
    Private Function getIconImage(requestedIconType As IconTypes) As Image
        Dim oIcon As Image = Nothing

        Select Case Me.IconType
            Case IconTypes.Box_Closed_Questionmark
                oIcon = My.Resources.IP_box_white_surprise_76x76
            Case IconTypes.Box_Open_Pencil
                oIcon = My.Resources.IP_box_edit_76x76
            Case IconTypes.Cubes
                oIcon = My.Resources.IP_Cubes_76x76
            Case IconTypes.Folder_Euro
                oIcon = My.Resources.IP_FolderEuro_76x76
            Case IconTypes.Globe
                oIcon = My.Resources.IP_earth2_76x76
            Case IconTypes.Money
                oIcon = My.Resources.IP_Money_76x76
            Case IconTypes.Percentage
                oIcon = My.Resources.IP_percent_76x76
            Case IconTypes.Pie_Chart
                oIcon = My.Resources.IP_PieChart_76x76
        End Select

        Return oIcon
    End Function

    ''' <summary>
    ''' Draws the icon flush with the control's bottom-left corner: a 76x76 icon on a 189-pixel-tall
    ''' control has its top at y = 113. The image is disposed after drawing because each paint
    ''' fetches it again.
    ''' </summary>
    Private Sub ucInfoPanelSmall_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If Me.IconType <> IconTypes.NoIcon Then
            Dim icon = getIconImage(Me.IconType)
            If icon IsNot Nothing Then
                e.Graphics.DrawImage(icon, 0, Me.Height - icon.Height, icon.Width, icon.Height)
                icon.Dispose()
            End If
        End If
    End Sub

    Private Sub pnlContent_Paint(sender As Object, e As PaintEventArgs) Handles pnlContent.Paint
        If Me.IconType <> IconTypes.NoIcon Then
            Dim icon = getIconImage(Me.IconType)
            Select Case Me.IconType
                Case IconTypes.Pie_Chart
                    icon.Dispose()
                    icon = My.Resources.IP_PieChart_76x76
            End Select
            Dim horvert As Integer = 0
            ' Offsets are taken through screen coordinates, so they hold however deeply the panel
            ' is nested. With the designer layout, horvert is 19 and verticaal is 23, so the
            ' icon's top is at y = 189 - height - 23 = 166 - height.
            horvert = Me.pnlContent.PointToScreen(New System.Drawing.Point(0, 0)).X - Me.PointToScreen(New System.Drawing.Point(0, 0)).X

            Dim verticaal As Integer = 0
            verticaal = Me.pnlContent.PointToScreen(New System.Drawing.Point(0, 0)).Y - Me.PointToScreen(New System.Drawing.Point(0, 0)).Y

            If icon IsNot Nothing Then
                ' Part of the icon falls outside the panel and is clipped. Only the part
                ' overlapping the panel is painted here, matching what the control's own Paint
                ' draws beneath it.
                e.Graphics.DrawImage(icon, 0 - horvert, Me.Height - icon.Height - verticaal, icon.Width, icon.Height)
                icon.Dispose()
            End If
        End If
    End Sub

    Private Sub TableLayoutPanel2_Paint(sender As Object, e As PaintEventArgs) Handles tlpContent.Paint
        If Me.IconType <> IconTypes.NoIcon Then
            Dim icon = getIconImage(Me.IconType)
            Select Case Me.IconType
                Case IconTypes.Pie_Chart
                    icon.Dispose()
                    icon = My.Resources.IP_PieChart_76x76
            End Select
            Dim horvert As Integer = 0
            ' With the designer layout, the 2-pixel panel border gives horvert 21 and verticaal
            ' 25, so the icon's top is at y = 189 - height - 25 = 164 - height.
            horvert = Me.tlpContent.PointToScreen(New System.Drawing.Point(0, 0)).X - Me.PointToScreen(New System.Drawing.Point(0, 0)).X

            Dim verticaal As Integer = 0
            verticaal = Me.tlpContent.PointToScreen(New System.Drawing.Point(0, 0)).Y - Me.PointToScreen(New System.Drawing.Point(0, 0)).Y


            If icon IsNot Nothing Then
                e.Graphics.DrawImage(icon, 0 - horvert, Me.Height - icon.Height - verticaal, icon.Width, icon.Height)
                icon.Dispose()
            End If
        End If
    End Sub
#End Region ' Properties

    Public Sub New()
        InitializeComponent()
        ' SupportsTransparentBackColor has to be set before BackColor becomes Transparent, because
        ' Windows Forms rejects a transparent back color on a control without that style.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        BackColor = Color.Transparent

    End Sub
End Class
