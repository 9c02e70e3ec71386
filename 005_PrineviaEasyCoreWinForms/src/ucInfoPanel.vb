' Provides a two-column information panel user control whose properties read and write child
' labels, percentage controls and visibility flags directly, so the child controls hold most of
' the state. Only the detail data objects, the stored display mode and the icon type are kept in
' fields. Clicking the mode picture toggles between Euro and Percentage and raises
' DisplayModeChanged with the new mode. Clicking a magnifier raises ShowDetails with the object
' stored for that side, and this only works once that side's DetailData is non-Nothing. An
' optional 76x76 icon is painted at the control's bottom-left corner and again on child panels
' that cover that area, each copy shifted by the panel's offset so the pieces line up.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class ucInfoPanel
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "enum IconTypes"
    ''' <summary>
    ''' NoIcon makes all three Paint handlers return before drawing; every other member maps to one
    ''' 76x76 resource in getIconImage.
    ''' </summary>
    Enum IconTypes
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
#End Region


#Region "Private properties"
    ''' <summary>
    ''' Object passed with ShowDetails for the left side; while it is Nothing, the left magnifier is
    ''' disabled and its clicks are ignored.
    ''' </summary>
    Private m_DetailDataLeft As Object = Nothing
    Private m_DetailDataRight As Object = Nothing

    'De waarde van het geselecteerde item, wordt doorgegeven in het event afhankelijk van de Displaymode
    Private m_Displaymode As DisplayModes = DisplayModes.Euro
#End Region

#Region "Public properties"

#Region "Left Panel section"
    ''' <summary>
    ''' ParenthesizePropertyName makes the designer's property grid show the name in parentheses,
    ''' which lists it near the top; this and the following text properties forward straight to a
    ''' child label, so reading returns whatever that label currently shows.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(value As String)
            lblTitle.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property TitleLeft() As String
        Get
            Return lblLinksTitel.Text
        End Get
        Set(value As String)
            lblLinksTitel.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line1Left() As String
        Get
            Return lblLinksRegel1.Text
        End Get
        Set(value As String)
            lblLinksRegel1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line2Left() As String
        Get
            Return lblLinksRegel2.Text
        End Get
        Set(value As String)
            lblLinksRegel2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result1Left() As String
        Get
            Return lblLinksResultaat1.Text
        End Get
        Set(value As String)
            lblLinksResultaat1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result2Left() As String
        Get
            Return lblLinksResultaat2.Text
        End Get
        Set(value As String)
            lblLinksResultaat2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property TotalLeft() As String
        Get
            Return lblLinksTotaal.Text
        End Get
        Set(value As String)
            lblLinksTotaal.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as-is to the left percentage control; no range check is done here.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property PercentageLeft() As Decimal
        Get
            Return igaLinksPercentage.Percentage
        End Get
        Set(value As Decimal)
            igaLinksPercentage.Percentage = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageUseDirectionLeft() As Boolean
        Get
            Return igaLinksPercentage.UseDirection
        End Get
        Set(value As Boolean)
            igaLinksPercentage.UseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseDirectionLeft() As Boolean
        Get
            Return igaLinksPercentage.ReverseDirection
        End Get
        Set(value As Boolean)
            igaLinksPercentage.ReverseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseColorsLeft() As Boolean
        Get
            Return igaLinksPercentage.ReverseColors
        End Get
        Set(value As Boolean)
            igaLinksPercentage.ReverseColors = value
        End Set
    End Property
#End Region

#Region "Right Panel section"
    <ParenthesizePropertyName(True)>
    Public Property TitleRight() As String
        Get
            Return lblRechtsTitel.Text
        End Get
        Set(value As String)
            lblRechtsTitel.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line1Right() As String
        Get
            Return lblRechtsRegel1.Text
        End Get
        Set(value As String)
            lblRechtsRegel1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Line2Right() As String
        Get
            Return lblRechtsRegel2.Text
        End Get
        Set(value As String)
            lblRechtsRegel2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result1Right() As String
        Get
            Return lblRechtsResultaat1.Text
        End Get
        Set(value As String)
            lblRechtsResultaat1.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property Result2Right() As String
        Get
            Return lblRechtsResultaat2.Text
        End Get
        Set(value As String)
            lblRechtsResultaat2.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property TotalRight() As String
        Get
            Return lblRechtsTotaal.Text
        End Get
        Set(value As String)
            lblRechtsTotaal.Text = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageRight() As Decimal
        Get
            Return igaRechtsPercentage.Percentage
        End Get
        Set(value As Decimal)
            igaRechtsPercentage.Percentage = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageUseDirectionRight() As Boolean
        Get
            Return igaRechtsPercentage.UseDirection
        End Get
        Set(value As Boolean)
            igaRechtsPercentage.UseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseDirectionRight() As Boolean
        Get
            Return igaRechtsPercentage.ReverseDirection
        End Get
        Set(value As Boolean)
            igaRechtsPercentage.ReverseDirection = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageReverseColorsRight() As Boolean
        Get
            Return igaRechtsPercentage.ReverseColors
        End Get
        Set(value As Boolean)
            igaRechtsPercentage.ReverseColors = value
        End Set
    End Property

#End Region

#Region "Percentage visibility"
    <ParenthesizePropertyName(True)>
    Public Property PercentageLeftVisible() As Boolean
        Get
            Return igaLinksPercentage.Visible
        End Get
        Set(value As Boolean)
            igaLinksPercentage.Visible = value
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property PercentageRightVisible() As Boolean
        Get
            Return igaRechtsPercentage.Visible
        End Get
        Set(value As Boolean)
            igaRechtsPercentage.Visible = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Setting this also enables the left magnifier for a non-Nothing value and disables it for
    ''' Nothing, which in turn swaps its image through the shared EnabledChanged handler.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property DetailDataLeft() As Object
        Get
            Return m_DetailDataLeft
        End Get
        Set(value As Object)
            m_DetailDataLeft = value
            pbLinksDetails.Enabled = m_DetailDataLeft IsNot Nothing
        End Set
    End Property

    <ParenthesizePropertyName(True)>
    Public Property DetailDataRight() As Object
        Get
            Return m_DetailDataRight
        End Get
        Set(value As Object)
            m_DetailDataRight = value
            pbRechtsDetails.Enabled = m_DetailDataRight IsNot Nothing
        End Set
    End Property


#End Region

#Region "Displaymode"
    Enum DisplayModes
        NoIcon
        Euro
        Percentage
    End Enum

    ''' <summary>
    ''' The picture box's visibility, not the stored field, decides whether NoIcon is reported.
    ''' </summary>
    <ParenthesizePropertyName(True)>
    Public Property DisplayMode As DisplayModes
        Get
            If pbDisplayMode.Visible = True Then
                Return m_Displaymode
            Else
                Return DisplayModes.NoIcon
            End If
        End Get
        Set(value As DisplayModes)
            ' NoIcon is never stored. The field falls back to Euro, so a later click starts from a
            ' real mode. For example, after setting NoIcon the picture is hidden, the getter
            ' returns NoIcon, and m_Displaymode holds Euro.
            If value = DisplayModes.NoIcon Then
                pbDisplayMode.Visible = False
                m_Displaymode = DisplayModes.Euro
            Else
                pbDisplayMode.Visible = True
                m_Displaymode = value
            End If
            ' The image follows the stored mode, so even while hidden the picture box holds the
            ' Euro image.
            Select Case m_Displaymode
                Case DisplayModes.Euro
                    pbDisplayMode.Image = My.Resources.nav_plain_green_euro_18x18
                Case DisplayModes.NoIcon
                    pbDisplayMode.Image = My.Resources.nav_plain_green_euro_18x18
                Case DisplayModes.Percentage
                    pbDisplayMode.Image = My.Resources.nav_plain_green_percent_18x18

            End Select
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the value and does not repaint, so a new icon shows up on the next
    ''' paint of the control.
    ''' </summary>
    Private _IconType As IconTypes
    <ParenthesizePropertyName(True)>
    Public Property IconType() As IconTypes
        Get
            Return _IconType
        End Get
        Set(value As IconTypes)
            _IconType = value
        End Set
    End Property

#End Region

#Region "Events"
    ''' <summary>
    ''' Raised only from a click on the mode picture, after DisplayMode has been switched, so the
    ''' argument is already the new mode, either Euro or Percentage.
    ''' </summary>
    Public Event DisplayModeChanged(sender As ucInfoPanel, displaymode As DisplayModes)
    ''' <summary>
    ''' detailData is the object stored for whichever side's magnifier was clicked.
    ''' </summary>
    Public Event ShowDetails(sender As ucInfoPanel, detailData As Object)
#End Region

#Region "Public Methods"

#End Region

#Region "PaintEvent"
    ''' <summary>
    ''' Toon onderaan de Icon als Bitmap (IconImage)
    ''' </summary>
    Private Function getIconImage(iconTypeValue As IconTypes) As Image
        ' Selects on the IconType property. NoIcon matches no case, so the result stays Nothing
        ' and callers skip drawing.
        Dim img As Image = Nothing
        Select Case IconType
            Case IconTypes.Box_Closed_Questionmark
                img = My.Resources.IP_box_white_surprise_76x76
            Case IconTypes.Box_Open_Pencil
                img = My.Resources.IP_box_edit_76x76
            Case IconTypes.Cubes
                img = My.Resources.IP_Cubes_76x76
            Case IconTypes.Folder_Euro
                img = My.Resources.IP_FolderEuro_76x76
            Case IconTypes.Globe
                img = My.Resources.IP_earth2_76x76
            Case IconTypes.Money
                img = My.Resources.IP_Money_76x76
            Case IconTypes.Percentage
                img = My.Resources.IP_percent_76x76
            Case IconTypes.Pie_Chart
                img = My.Resources.IP_PieChart_76x76
        End Select
        Return img
    End Function

    ''' <summary>
    ''' Draws the icon flush with the control's bottom-left corner; with Height 189 and a 76-high
    ''' image, the top edge lands at y = 189 - 76 = 113.
    ''' </summary>
    Private Sub ucInfoPanel_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        If IconType = IconTypes.NoIcon Then
            Return
        End If
        Dim img = getIconImage(IconType)
        If img IsNot Nothing Then
            e.Graphics.DrawImage(img, 0, Me.Height - img.Height, img.Width, img.Height)
            ' The image is disposed right after drawing, and each paint obtains its own image
            ' through getIconImage.
            img.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Child panels paint over the parent's surface, so the icon is drawn again here wherever
    ''' pnlContent covers the corner.
    ''' </summary>
    Private Sub pnlContent_Paint(sender As Object, e As PaintEventArgs) Handles pnlContent.Paint

        If IconType = IconTypes.NoIcon Then
            Return
        End If
        Dim img = getIconImage(IconType)
        ' Both origins are converted to screen coordinates and subtracted, which gives the panel's
        ' position relative to this control however deeply it is nested.
        Dim diff_x As Integer = pnlContent.PointToScreen(New Point(0, 0)).X - Me.PointToScreen(New Point(0, 0)).X
        Dim diff_y As Integer = pnlContent.PointToScreen(New Point(0, 0)).Y - Me.PointToScreen(New Point(0, 0)).Y
        If img IsNot Nothing Then
            ' The image is shifted by the panel's offset so that it lines up with the copy drawn
            ' by ucInfoPanel_Paint. For an image 76 high and a control 189 high, it is drawn at
            ' (-19, 90).
            e.Graphics.DrawImage(img, 0 - diff_x, Me.Height - img.Height - diff_y, img.Width, img.Height)
            img.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Draws the same icon on tlpLeft, using the offset of tlpContent's origin from this control.
    ''' </summary>
    Private Sub tlpLeft_Paint(sender As Object, e As PaintEventArgs) Handles tlpLeft.Paint

        If IconType = IconTypes.NoIcon Then
            Return
        End If
        Dim img = getIconImage(IconType)
        Dim diff_x As Integer = tlpContent.PointToScreen(New Point(0, 0)).X - Me.PointToScreen(New Point(0, 0)).X
        Dim diff_y As Integer = tlpContent.PointToScreen(New Point(0, 0)).Y - Me.PointToScreen(New Point(0, 0)).Y
        If img IsNot Nothing Then
            ' With the control 189 high and an image 76 high, the icon is drawn at (-21, 88) in
            ' tlpLeft's coordinates.
            e.Graphics.DrawImage(img, 0 - diff_x, Me.Height - img.Height - diff_y, img.Width, img.Height)
            img.Dispose()
        End If
    End Sub
#End Region

#Region "Constructors"
    Public Sub New()

        ' Deze aanroep is vereist door de Windows Form Designer.
        InitializeComponent()
        ' SupportsTransparentBackColor has to be set before BackColor becomes Color.Transparent,
        ' because WinForms refuses a transparent BackColor on a control without that style. Double
        ' buffering reduces flicker from the icon being drawn on several surfaces.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        BackColor = Color.Transparent

        ' Voeg uw eigen initialisatiecode toe na de aanroep van InitializeComponent().

    End Sub

#End Region


#Region "Private methods"

#End Region

#Region "Public Methods"

#End Region

#Region "Eventhandlers"
    ''' <summary>
    ''' Toggles the mode: Percentage goes to Euro, and anything else goes to Percentage. The
    ''' DisplayMode setter swaps the image before the event is raised.
    ''' </summary>
    Private Sub pbDisplayMode_Click(sender As Object, e As EventArgs) Handles pbDisplayMode.Click
        ' A hidden picture means DisplayMode reports NoIcon, and in that state no toggle or event
        ' happens.
        If Not pbDisplayMode.Visible Then Return
        If m_Displaymode = DisplayModes.Percentage Then
            ' Set to Euro
            Me.DisplayMode = DisplayModes.Euro
        Else
            Me.DisplayMode = DisplayModes.Percentage
        End If
        RaiseEvent DisplayModeChanged(Me, Me.DisplayMode)
    End Sub

    ''' <summary>
    ''' Does nothing while the magnifier is disabled, which is the state DetailDataLeft sets when
    ''' given Nothing.
    ''' </summary>
    Private Sub pbLinksDetails_Click(sender As Object, e As EventArgs) Handles pbLinksDetails.Click
        If Not pbLinksDetails.Enabled Then Return
        RaiseEvent ShowDetails(Me, m_DetailDataLeft)
    End Sub

    ''' <summary>
    ''' Same as the left side, but passes DetailDataRight.
    ''' </summary>
    Private Sub pbRechtsDetails_Click(sender As Object, e As EventArgs) Handles pbRechtsDetails.Click
        If Not pbRechtsDetails.Enabled Then Return
        RaiseEvent ShowDetails(Me, m_DetailDataRight)
    End Sub

    ''' <summary>
    ''' Shared by both magnifiers, with sender telling which one changed. The cast requires sender
    ''' to be a PictureBox. The handler runs only when Enabled actually changes, so the image
    ''' reflects the last enable or disable.
    ''' </summary>
    Private Sub pbLinksDetails_EnabledChanged(sender As Object, e As EventArgs) Handles pbRechtsDetails.EnabledChanged, pbLinksDetails.EnabledChanged
        Dim pictureBox = DirectCast(sender, System.Windows.Forms.PictureBox)
        If pictureBox.Enabled Then
            pictureBox.Image = My.Resources.magnifying_glass_16x16
        Else
            pictureBox.Image = My.Resources.magnifying_glass_disabled_16x16
        End If
    End Sub

#End Region

End Class
