''' <summary>
''' Displays one appointment as a small WinForms control: a title, a start–end time range, two lines
''' of small text, and a hover tooltip with a remark. The background is a pair of images taken from
''' a bitmap cache for the chosen background color, one normal and one hover. Setting
''' BackgroundColor fetches both images, and Hilite swaps between them. Mouse enter and leave toggle
''' Hilite and show or hide the tooltip, and Paint draws the text over whichever image is current.
''' The constructor must set BackgroundColor before assigning the normal image, because both images
''' are empty until then.
''' </summary>
Public Class ucAppointment
    Private m_GF As New GlobalFunctions
    Private m_imgCache As New CachedBitmap
    Private m_ID As Integer

    Private m_ItemNormal As Image
    Private m_ItemHover As Image

    Private m_Titel As String
    Private m_FromDate As DateTime
    Private m_ToDate As DateTime
    Private m_Tekst1 As String
    Private m_Tekst2 As String
    Private m_OpmerkingTitel As String
    Private m_Opmerking As String
    Private m_BackgroundColor As Color = Me.BackColor
    Private m_IsHilited As Boolean
    Public Property AfspraakID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property
    Public Property Titel() As String
        Get
            Return m_Titel
        End Get
        Set(ByVal value As String)
            m_Titel = value
        End Set
    End Property
    Public Property LabelBoven() As String
        Get
            Return m_Tekst1
        End Get
        Set(ByVal value As String)
            m_Tekst1 = value
        End Set
    End Property
    Public Property LabelOnder() As String
        Get
            Return m_Tekst2
        End Get
        Set(ByVal value As String)
            m_Tekst2 = value
        End Set
    End Property
    Public Property Opmerking() As String
        Get
            Return m_Opmerking
        End Get
        Set(ByVal value As String)
            m_Opmerking = value
        End Set
    End Property
    Public Property OpmerkingTitel() As String
        Get
            Return m_OpmerkingTitel
        End Get
        Set(ByVal value As String)
            m_OpmerkingTitel = value
        End Set
    End Property
    Public Property StartTijd() As DateTime
        Get
            Return m_FromDate
        End Get
        Set(ByVal value As DateTime)
            m_FromDate = value
        End Set
    End Property
    Public Property EindTijd() As DateTime
        Get
            Return m_ToDate
        End Get
        Set(ByVal value As DateTime)
            m_ToDate = value

        End Set
    End Property
    Public Property Hilite() As Boolean
        Get
            Return m_IsHilited
        End Get
        Set(ByVal Value As Boolean)

            ' The background image is only reassigned when the state actually changes, so a
            ' repeated MouseEnter does no layout work; the flag itself is stored either way.
            If m_IsHilited <> Value Then
                If Value = True Then
                    Me.SuspendLayout()
                    Me.BackgroundImage = m_ItemHover
                    Me.ResumeLayout()
                Else
                    Me.SuspendLayout()
                    Me.BackgroundImage = m_ItemNormal
                    Me.ResumeLayout()
                End If
            End If
            m_IsHilited = Value
        End Set

    End Property

    Public Property BackgroundColor() As System.Drawing.Color
        Get
            Return Me.m_BackgroundColor

        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.m_BackgroundColor = value
            ' Both variants are refetched on every color change, but the visible BackgroundImage
            ' is not touched here, so a new color only shows once Hilite changes or the
            ' constructor assigns it.
            m_ItemHover = m_imgCache.getImage(CachedBitmap.ImageType.AppointmentBackgroundHover, Me.m_BackgroundColor, 0, 0)
            m_ItemNormal = m_imgCache.getImage(CachedBitmap.ImageType.AppointmentBackgroundNormal, Me.m_BackgroundColor, 0, 0)
        End Set
    End Property

    Public Sub Redraw()
        ' Refresh repaints at once. Only Hilite changes the display itself, so the other property
        ' setters need a Redraw call before their new values show.
        Refresh()
    End Sub
    Public Sub New(ByVal BackgroundColor As System.Drawing.Color)
        InitializeComponent()
        ' This must come first: the setter fills m_ItemNormal, which the next line shows.
        Me.BackgroundColor = BackgroundColor
        Me.BackgroundImage = m_ItemNormal
    End Sub

    Private Sub ucAppointment_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Hilite = True
        ' The title is set before Show so the popup displays it.
        Me.ToolTip.ToolTipTitle = Me.m_OpmerkingTitel
        Me.ToolTip.Show(m_Opmerking, CType(sender, System.Windows.Forms.IWin32Window))
    End Sub

    Private Sub ucAppointment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Hilite = False

        ' The sender is the control itself, because both handlers handle events on Me.
        Me.ToolTip.Hide(CType(sender, System.Windows.Forms.IWin32Window))
    End Sub

    Private Sub ToolTip_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip.Popup

    End Sub

    Private Sub ucAppointment_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' The fonts are created and disposed on every paint by the Using block.
        Using fTitel As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold), fTijd As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular), fTekst As New Font("Microsoft Sans Serif", 6.5, FontStyle.Regular, GraphicsUnit.Point)
            ' A highlighted appointment draws its title in red instead of blue, so the hover state
            ' also shows in the text.
            If m_IsHilited Then
                e.Graphics.DrawString(m_Titel, fTitel, Brushes.Red, 2, 2)
            Else
                e.Graphics.DrawString(m_Titel, fTitel, Brushes.RoyalBlue, 2, 2)
            End If
            ' The time range is right-aligned by starting it at the control width minus its
            ' measured width. For example, "09:00-10:30" measuring 60 pixels in a 150-pixel
            ' control starts at x = 90. Only hours and minutes are shown.
            e.Graphics.DrawString(m_FromDate.ToString("HH:mm") & "-" & m_ToDate.ToString("HH:mm"), fTijd, Brushes.RoyalBlue, Me.Width - e.Graphics.MeasureString(m_FromDate.ToString("HH:mm") & "-" & m_ToDate.ToString("HH:mm"), fTijd).Width, 2)
            ' The fixed y offsets of 16 and 26 stack the two text lines below the title, which is
            ' drawn at y = 2.
            e.Graphics.DrawString(m_Tekst1, fTekst, Brushes.Black, 2, 16)
            e.Graphics.DrawString(m_Tekst2, fTekst, Brushes.Black, 2, 26)
        End Using
    End Sub
End Class
