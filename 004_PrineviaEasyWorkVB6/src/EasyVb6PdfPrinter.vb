' Exposes a COM-visible object with Printer-style members from VB6 and forwards them to one
' EasyPdfDocument held in m_doc. Positions and sizes cross the interface in the caller's scale
' unit, which Vb6ScaleMode selects and which starts as twips. Vb6GetScaleUnitFromDots and
' Vb6GetDotsFromScaleUnit convert them to and from the document's dots. Font setters build a new
' Drawing.Font from the current one, because a Font cannot be changed in place. A caller sets
' properties, draws with Vb6Print, Vb6Write, Vb6Line and Vb6PaintPicture, and calls Vb6NewPage
' between pages. Vb6EndDoc then saves to Vb6DocumentName and starts a fresh document, while
' Vb6KillDoc discards the current one.
Imports Prinevia.EasyPDF

''' <summary>
''' ComClass makes Visual Basic generate the COM class and interface GUIDs, so VB6 code can create
''' this object and late-bind to its public members.
''' </summary>
<ComClass()> _
Public Class EasyVb6PdfPrinter

#Region " Properties "
    ' ReSharper disable InconsistentNaming

    Public Property Vb6CurrentX() As Single
        Get
            ' The position is stored in dots, so reading it after Vb6ScaleMode changes gives the
            ' same spot expressed in the new unit.
            Return Vb6GetScaleUnitFromDots(m_doc.CurrentX)
        End Get
        Set(ByVal value As Single)
            ' The caller's value is converted with the scale mode in force at the time of the
            ' call, not with the mode that was active when the position was last read.
            m_doc.CurrentX = Vb6GetDotsFromScaleUnit(value)
        End Set
    End Property

    ''' <summary>
    ''' Same conversion as Vb6CurrentX, applied to the vertical position.
    ''' </summary>
    Public Property Vb6CurrentY() As Single
        Get
            Return Vb6GetScaleUnitFromDots(m_doc.CurrentY)
        End Get
        Set(ByVal value As Single)
            m_doc.CurrentY = Vb6GetDotsFromScaleUnit(value)
        End Set
    End Property

    ''' <summary>
    ''' Returns a fixed name, and the setter ignores its value; Vb6DriverName behaves the same way.
    ''' </summary>
    Public Property Vb6DeviceName() As String
        Get
            Return "Prinevia PDF Printer"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6DocumentName() As String
        Get
            ' Vb6EndDoc passes this value straight to Save, and it stays Nothing until the caller
            ' assigns it.
            Return m_documentName
        End Get
        Set(ByVal value As String)
            m_documentName = value
        End Set
    End Property

    Public Property Vb6DPI() As Integer
        Get
            ' Reports the document's resolution, and the setter ignores its value. The
            ' twips-per-pixel properties divide by this number.
            Return m_doc.DPI
        End Get
        Set(ByVal value As Integer)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6DrawStyle() As Short
        Get
            ' Only the five VB6 dash styles are mapped. Any other DashStyle, such as Custom,
            ' matches no Case, and the getter then returns 0 as the Short default.
            Select Case m_doc.DrawStyle
                Case Drawing.Drawing2D.DashStyle.Solid : Return EasyDrawStyleConstants.vbSolid
                Case Drawing.Drawing2D.DashStyle.Dash : Return EasyDrawStyleConstants.vbDash
                Case Drawing.Drawing2D.DashStyle.DashDot : Return EasyDrawStyleConstants.vbDashDot
                Case Drawing.Drawing2D.DashStyle.DashDotDot : Return EasyDrawStyleConstants.vbDashDotDot
                Case Drawing.Drawing2D.DashStyle.Dot : Return EasyDrawStyleConstants.vbDot
            End Select
        End Get
        Set(ByVal value As Short)
            ' Values outside the five constants match no Case and leave the document's dash style
            ' unchanged.
            Select Case value
                Case EasyDrawStyleConstants.vbSolid : m_doc.DrawStyle = Drawing.Drawing2D.DashStyle.Solid
                Case EasyDrawStyleConstants.vbDash : m_doc.DrawStyle = Drawing.Drawing2D.DashStyle.Dash
                Case EasyDrawStyleConstants.vbDashDot : m_doc.DrawStyle = Drawing.Drawing2D.DashStyle.DashDot
                Case EasyDrawStyleConstants.vbDashDotDot : m_doc.DrawStyle = Drawing.Drawing2D.DashStyle.DashDotDot
                Case EasyDrawStyleConstants.vbDot : m_doc.DrawStyle = Drawing.Drawing2D.DashStyle.Dot
            End Select
        End Set
    End Property

    Public Property Vb6DrawWidth() As Short
        Get
            ' The width is passed through unconverted, so it is in the document's own units and
            ' does not follow Vb6ScaleMode.
            Return m_doc.DrawWidth
        End Get
        Set(ByVal value As Short)
            m_doc.DrawWidth = value
        End Set
    End Property

    Public Property Vb6DriverName() As String
        Get
            Return "Prinevia PDF Printer"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Gives the caller the document's Font object itself, and assigning a font replaces the
    ''' document's current font.
    ''' </summary>
    Public Property Vb6Font() As Drawing.Font
        Get
            Return m_doc.CurrentFont
        End Get
        Set(ByVal value As Drawing.Font)
            m_doc.CurrentFont = value
        End Set
    End Property

    Public Property Vb6FontBold() As Boolean
        Get
            Return m_doc.CurrentFont.Bold
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Or adds only the Bold flag and keeps the other style bits. For example, Italic
                ' plus Underline becomes Bold, Italic and Underline, and family and size come from
                ' the prototype font.
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style Or Drawing.FontStyle.Bold)
            Else
                ' And Not clears only the Bold bit, so turning off bold on a bold italic font
                ' leaves it italic.
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style And Not Drawing.FontStyle.Bold)
            End If
        End Set
    End Property

    Public Property Vb6FontCharSet() As Byte
        Get
            Return m_doc.CurrentFont.GdiCharSet
        End Get
        Set(ByVal value As Byte)
            ' Size is given explicitly in points, so if the current font used another
            ' GraphicsUnit, its Size number is now read as points.
            Dim newFont As New Drawing.Font(m_doc.CurrentFont.FontFamily, m_doc.CurrentFont.Size, m_doc.CurrentFont.Style, Drawing.GraphicsUnit.Point, value)
            m_doc.CurrentFont = newFont
        End Set
    End Property

    Public Property Vb6FontCount() As Short
        Get
            ' Enumerates the installed families on every call, and Using disposes the collection
            ' once the count has been read.
            Using fonts As New Drawing.Text.InstalledFontCollection()
                Return fonts.Families.Count
            End Using
        End Get
        Set(ByVal value As Short)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6FontItalic() As Boolean
        Get
            Return m_doc.CurrentFont.Italic
        End Get
        Set(ByVal value As Boolean)
            If value Then
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style Or Drawing.FontStyle.Italic)
            Else
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style And Not Drawing.FontStyle.Italic)
            End If
        End Set
    End Property

    Public Property Vb6FontName() As String
        Get
            Return m_doc.CurrentFont.Name
        End Get
        Set(ByVal value As String)
            Try
                ' If the Font constructor throws, the message box shows the error and the current
                ' font stays in place.
                Dim newFont As New Drawing.Font(value, m_doc.CurrentFont.Size, m_doc.CurrentFont.Style, Drawing.GraphicsUnit.Point, m_doc.CurrentFont.GdiCharSet)
                m_doc.CurrentFont = newFont
            Catch ex As Exception
                MsgBox(GetExceptionText(ex))
            End Try
        End Set
    End Property

    Public Property Vb6Fonts(ByVal index As Integer) As String
        Get
            ' The index is zero-based into the Families array, so a value equal to the count or
            ' greater throws.
            Dim fonts As New Drawing.Text.InstalledFontCollection()
            Return fonts.Families(index).Name
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6FontSize() As Single
        Get
            Return m_doc.CurrentFont.Size
        End Get
        Set(ByVal value As Single)
            Try
                ' The new size is read as points, so for example 12 gives a 12-point font with the
                ' same family, style and character set.
                Dim newFont As New Drawing.Font(m_doc.CurrentFont.FontFamily, value, m_doc.CurrentFont.Style, Drawing.GraphicsUnit.Point, m_doc.CurrentFont.GdiCharSet)
                m_doc.CurrentFont = newFont
            Catch ex As Exception
                MsgBox(GetExceptionText(ex))
            End Try
        End Set
    End Property

    Public Property Vb6FontStrikeThrough() As Boolean
        Get
            Return m_doc.CurrentFont.Strikeout
        End Get
        Set(ByVal value As Boolean)
            If value Then
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style Or Drawing.FontStyle.Strikeout)
            Else
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style And Not Drawing.FontStyle.Strikeout)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts as True, and the property only stores and returns this field.
    ''' </summary>
    Private m_fontTransparent As Boolean = True
    Public Property Vb6FontTransparent() As Boolean
        Get
            Return m_fontTransparent
        End Get
        Set(ByVal value As Boolean)
            m_fontTransparent = value
        End Set
    End Property

    Public Property Vb6FontUnderline() As Boolean
        Get
            Return m_doc.CurrentFont.Underline
        End Get
        Set(ByVal value As Boolean)
            If value Then
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style Or Drawing.FontStyle.Underline)
            Else
                m_doc.CurrentFont = New Drawing.Font(m_doc.CurrentFont, m_doc.CurrentFont.Style And Not Drawing.FontStyle.Underline)
            End If
        End Set
    End Property

    Public Property Vb6FontWeight() As Integer
        Get
            ' Always reports normal weight 400 and ignores assignments. Bold is controlled only
            ' through Vb6FontBold.
            Return 400
        End Get
        Set(ByVal value As Integer)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6ForeColor() As Integer
        Get
            ' The colour is read through a temporary Pen built from the current brush and is
            ' returned by ToArgb in AARRGGBB form. An opaque colour therefore has a non-zero high
            ' byte and, when assigned back, takes the FromArgb branch, so it reproduces the same
            ' colour.
            Using p As New Drawing.Pen(m_doc.CurrentBrush)
                Return p.Color.ToArgb
            End Using
        End Get
        Set(ByVal value As Integer)
            ' A value with a zero high byte is a VB6 RGB colour (&H00BBGGRR) and is drawn opaque.
            If (value And &HFF000000) = 0 Then
                ' For example, 255 (&H000000FF) is RGB(255, 0, 0). FromOle reads the low byte as
                ' red and gives opaque red.
                m_doc.CurrentBrush = New Drawing.SolidBrush(Drawing.ColorTranslator.FromOle(value))
            Else
                ' A non-zero high byte is read as ARGB, for example &HFF00FF00 gives opaque green.
                ' Each assignment creates a new SolidBrush.
                m_doc.CurrentBrush = New Drawing.SolidBrush(Drawing.Color.FromArgb(value))
            End If
        End Set
    End Property

    Public Property Vb6LastErrorMessage() As String
        Get
            ' Only Vb6EndDoc writes this on failure. A later success does not clear it, so check
            ' the function's return value before relying on the text.
            Return m_vb6LastErrorMessage
        End Get
        Set(ByVal value As String)
            m_vb6LastErrorMessage = value
        End Set
    End Property

    Public Property Vb6PageHeight() As Integer
        Get
            ' Always in twips, whatever Vb6ScaleMode is, unlike Vb6ScaleHeight. The setter ignores
            ' its value.
            Return m_doc.GetTwipFromDots(m_doc.PageHeight)
        End Get
        Set(ByVal value As Integer)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6PageWidth() As Integer
        Get
            Return m_doc.GetTwipFromDots(m_doc.PageWidth)
        End Get
        Set(ByVal value As Integer)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6ScaleHeight() As Single
        Get
            ' The printable height inside the margins, in the current scale unit; assignments are
            ' ignored.
            Return Vb6GetScaleUnitFromDots(m_doc.MarginHeight)
        End Get
        Set(ByVal value As Single)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6ScaleLeft() As Single
        Get
            Return Vb6GetScaleUnitFromDots(m_doc.MarginLeft)
        End Get
        Set(ByVal value As Single)
            ' One value sets both the left and the right margin, so horizontal margins stay equal.
            ' The getter reads only the left one.
            m_doc.MarginLeft = Vb6GetDotsFromScaleUnit(value)
            m_doc.MarginRight = Vb6GetDotsFromScaleUnit(value)
        End Set
    End Property

    Public Property Vb6ScaleTop() As Single
        Get
            Return Vb6GetScaleUnitFromDots(m_doc.MarginTop)
        End Get
        Set(ByVal value As Single)
            ' As with Vb6ScaleLeft, the top and bottom margins are set together and only the top
            ' one is read back.
            m_doc.MarginTop = Vb6GetDotsFromScaleUnit(value)
            m_doc.MarginBottom = Vb6GetDotsFromScaleUnit(value)
        End Set
    End Property

    Public Property Vb6ScaleWidth() As Single
        Get
            Return Vb6GetScaleUnitFromDots(m_doc.MarginWidth)
        End Get
        Set(ByVal value As Single)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6TwipsPerPixelX() As Single
        Get
            ' 1440 twips per inch divided by dots per inch: 72 DPI gives 20 and 96 DPI gives 15. A
            ' DPI of 0 would make the Double division infinite, and X and Y always report the same
            ' value.
            Return CSng(1440 / Vb6DPI)
        End Get
        Set(ByVal value As Single)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6TwipsPerPixelY() As Single
        Get
            Return CSng(1440 / Vb6DPI)
        End Get
        Set(ByVal value As Single)
            ' Do nothing
        End Set
    End Property

    Public Property Vb6Orientation() As Short
        Get
            ' 2 means landscape and 1 means portrait. In the setter, every value other than 2,
            ' including 0, selects portrait.
            If m_doc.Landscape Then
                Return 2
            Else
                Return 1
            End If
        End Get
        Set(ByVal value As Short)
            m_doc.Landscape = (value = 2)
        End Set
    End Property

    Public ReadOnly Property Vb6Page() As Short
        Get
            ' The current page number as kept by the document, and it is read-only here.
            Return m_doc.Page
        End Get
    End Property

    Public Property Vb6PaperSize() As Short
        Get
            ' Only A4 (9) and A5 (11) have codes, and any other paper kind reads as -1. The setter
            ' ignores unknown codes and leaves the paper kind unchanged.
            Select Case m_doc.PaperKind
                Case Printing.PaperKind.A4 : Return 9
                Case Printing.PaperKind.A5 : Return 11
                Case Else : Return -1
            End Select
        End Get
        Set(ByVal value As Short)
            Select Case value
                Case 9 : m_doc.PaperKind = Printing.PaperKind.A4
                Case 11 : m_doc.PaperKind = Printing.PaperKind.A5
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Any Short is accepted. Values that are not among the handled constants make both conversion
    ''' functions return numbers unchanged as dots.
    ''' </summary>
    Private m_scaleMode As Short = EasyScaleModeConstants.vbTwips
    Public Property Vb6ScaleMode() As Short
        Get
            Return m_scaleMode
        End Get
        Set(ByVal value As Short)
            m_scaleMode = value
        End Set
    End Property

    ' ReSharper restore InconsistentNaming
#End Region

    ''' <summary>
    ''' The single document all members act on, replaced by Vb6EndDoc and Vb6KillDoc. If the
    ''' constructor's creation fails, it stays Nothing and later member calls throw
    ''' NullReferenceException.
    ''' </summary>
    Private m_doc As EasyPdfDocument = Nothing
    Private m_documentName As String
    Private m_vb6LastErrorMessage As String = ""

#Region " New() "

    ''' <summary>
    ''' Errors are shown in a message box rather than thrown, so a COM caller still receives an
    ''' object.
    ''' </summary>
    Public Sub New()
        Try
            m_doc = New EasyPdfDocument
            ' Only the constructor applies A4. Documents created later by Vb6EndDoc or Vb6KillDoc
            ' start with whatever paper kind EasyPdfDocument gives them.
            Vb6PaperSize = 9
        Catch ex As Exception
            MsgBox(GetExceptionText(ex))
        End Try
    End Sub

#End Region

#Region " GetExceptionText() "

    Private Function GetExceptionText(ByVal ex As Exception) As String
        ' Joins message and stack trace, then adds one inner exception in parentheses. Exceptions
        ' nested more deeply are not included.
        Dim s As String = String.Format("{0} {1}", ex.Message, ex.StackTrace)
        If ex.InnerException IsNot Nothing Then
            s &= String.Format(" ({0} {1})", ex.InnerException.Message, ex.InnerException.StackTrace)
        End If
        Return s
    End Function

#End Region

    Public Sub DebugWrite(ByVal message As String)
        ' Shows the text in a modal message box, so the calling code waits until it is dismissed.
        MsgBox(message)
    End Sub

#Region " EndDoc "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6EndDoc() As Integer
        ' On failure m_doc is kept, so the caller can correct Vb6DocumentName and call again. The
        ' return value is 0 for success and -1 for failure.
        Try
            m_doc.Save(m_documentName)
            ' The fresh document resets the font, colour, dash style, margins, orientation and
            ' paper kind held by m_doc. Vb6ScaleMode, the document name and the transparency flag
            ' live in this class and carry over.
            m_doc = New EasyPdfDocument
        Catch ex As Exception
            MsgBox(GetExceptionText(ex))
            ' Stored without the inner exception text that the message box shows.
            m_vb6LastErrorMessage = ex.Message & " " & ex.StackTrace
            Return -1
        End Try
        Return 0
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetCmFromDots "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetCmFromDots(ByVal dots As Single) As Single
        ' The unit conversions here and below delegate unchanged to m_doc, and the two scale-unit
        ' dispatchers call them.
        Return m_doc.GetCmFromDots(dots)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetInchFromDots "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetInchFromDots(ByVal dots As Single) As Single
        Return m_doc.GetInchFromDots(dots)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetMmFromDots "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetMmFromDots(ByVal dots As Single) As Single
        Return m_doc.GetMmFromDots(dots)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetTwipFromDots "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetTwipFromDots(ByVal dots As Single) As Single
        Return m_doc.GetTwipFromDots(dots)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetDotsFromCm "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetDotsFromCm(ByVal centimeters As Single) As Single
        Return m_doc.GetDotsFromCm(centimeters)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetDotsFromInch "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetDotsFromInch(ByVal inch As Single) As Single
        Return m_doc.GetDotsFromInch(inch)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetDotsFromMm "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetDotsFromMm(ByVal millimeters As Single) As Single
        Return m_doc.GetDotsFromMm(millimeters)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetDotsFromTwip "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetDotsFromTwip(ByVal twip As Single) As Single
        Return m_doc.GetDotsFromTwip(twip)
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetScaleUnitFromDots "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetScaleUnitFromDots(ByVal dots As Single) As Single
        ' Points and pixels both return dots unchanged, so both are treated as the document's own
        ' unit. For example, in vbInches mode, dots go through GetInchFromDots.
        Select Case m_scaleMode
            Case EasyScaleModeConstants.vbTwips : Return Vb6GetTwipFromDots(dots)
            Case EasyScaleModeConstants.vbPoints : Return dots
            Case EasyScaleModeConstants.vbPixels : Return dots
            Case EasyScaleModeConstants.vbInches : Return Vb6GetInchFromDots(dots)
            Case EasyScaleModeConstants.vbMillimeters : Return Vb6GetMmFromDots(dots)
            Case EasyScaleModeConstants.vbCentimeters : Return Vb6GetCmFromDots(dots)
            Case Else : Return dots
        End Select
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " GetDotsFromScaleUnit "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6GetDotsFromScaleUnit(ByVal unit As Single) As Single
        ' Must mirror Vb6GetScaleUnitFromDots case by case, so that setting a position and reading
        ' it back gives the same number. For example, in centimetres, 2 is stored as
        ' GetDotsFromCm(2) and read back through GetCmFromDots.
        Select Case m_scaleMode
            Case EasyScaleModeConstants.vbTwips : Return Vb6GetDotsFromTwip(unit)
            Case EasyScaleModeConstants.vbPoints : Return unit
            Case EasyScaleModeConstants.vbPixels : Return unit
            Case EasyScaleModeConstants.vbInches : Return Vb6GetDotsFromInch(unit)
            Case EasyScaleModeConstants.vbMillimeters : Return Vb6GetDotsFromMm(unit)
            Case EasyScaleModeConstants.vbCentimeters : Return Vb6GetDotsFromCm(unit)
            Case Else : Return unit
        End Select
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " KillDoc "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6KillDoc()
        Try
            ' Drops the current document without saving and resets the same document-held settings
            ' as Vb6EndDoc.
            m_doc = New EasyPdfDocument
        Catch ex As Exception
            MsgBox(GetExceptionText(ex))
        End Try
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region

#Region " Line "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6Line(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal color As Integer, ByVal box As Boolean, ByVal fill As Boolean)
        ' A coordinate of 0 stands for the current position. For example, with CurrentX 10 and
        ' CurrentY 20, the call (0, 0, 100, 50) draws from (10, 20) to (100, 50), so an exact 0
        ' cannot be reached through this method.
        If x1 = 0 Then x1 = Vb6CurrentX
        If x2 = 0 Then x2 = Vb6CurrentX
        If y1 = 0 Then y1 = Vb6CurrentY
        If y2 = 0 Then y2 = Vb6CurrentY

        ' Change ForeColor temporarily to given color
        Dim originalForeColor As Integer = Vb6ForeColor()
        ' CInt(Nothing) is 0, so a colour of 0 keeps the current foreground colour instead of
        ' switching to it.
        If color <> CInt(Nothing) Then Vb6ForeColor() = color

        If box Then
            ' Low-level DrawRect expects (x, y, dx, dy)
            m_doc.DrawRect(Vb6GetDotsFromScaleUnit(x1), Vb6GetDotsFromScaleUnit(y1), Vb6GetDotsFromScaleUnit(x2 - x1), Vb6GetDotsFromScaleUnit(y2 - y1), fill)
            If Not fill Then
                ' Do nothing whatsoever with filling the box
            End If
        Else
            ' Low-level DrawLine expects (x1, y1, x2, y2)
            m_doc.DrawLine(Vb6GetDotsFromScaleUnit(x1), Vb6GetDotsFromScaleUnit(y1), Vb6GetDotsFromScaleUnit(x2), Vb6GetDotsFromScaleUnit(y2))
        End If

        ' The saved value is in ARGB form and takes the FromArgb branch, so the same colour
        ' returns in a new brush rather than the original brush object.
        Vb6ForeColor = originalForeColor
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region


#Region " NewPage "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6NewPage()
        ' Forwarded unchanged, and CurrentX, CurrentY and font state are whatever the document
        ' sets for the new page.
        m_doc.NewPage()
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region

#Region " PaintPicture "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6PaintPicture(ByVal picture As Object, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
        Try
            ' ReSharper disable AssignNullToNotNullAttribute
            Dim image As Drawing.Image = Compatibility.VB6.Support.IPictureDispToImage(picture)
            m_doc.DrawImage(image, Vb6GetDotsFromScaleUnit(x), Vb6GetDotsFromScaleUnit(y), Vb6GetDotsFromScaleUnit(width), Vb6GetDotsFromScaleUnit(height))
            ' ReSharper restore AssignNullToNotNullAttribute
        Catch ex As Exception
            MsgBox("Het openen van de afbeelding is mislukt:" & vbCrLf & GetExceptionText(ex), MsgBoxStyle.Critical)
        End Try
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region

#Region " Print "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6Print(ByVal text As String)
        ' Uses the document's DrawStringLF, whereas Vb6Write uses DrawString with the same text.
        m_doc.DrawStringLF(text)
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region

#Region " TextHeight "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6TextHeight(ByVal text As String) As Single
        ' The document measures in dots and the result is converted to the current scale unit, so
        ' it can be combined directly with Vb6CurrentY or Vb6ScaleHeight.
        Return Vb6GetScaleUnitFromDots(m_doc.TextHeight(text))
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " TextWidth "
    ' ReSharper disable InconsistentNaming

    Public Function Vb6TextWidth(ByVal text As String) As Single
        ' Same unit as Vb6CurrentX. For example, setting CurrentX to ScaleLeft + ScaleWidth -
        ' TextWidth(s) places s against the right margin.
        Return Vb6GetScaleUnitFromDots(m_doc.TextWidth(text))
    End Function

    ' ReSharper restore InconsistentNaming
#End Region

#Region " Write "
    ' ReSharper disable InconsistentNaming

    Public Sub Vb6Write(ByVal text As String)
        ' Passes the text straight to the document's DrawString, with no scale-unit conversion
        ' involved.
        m_doc.DrawString(text)
    End Sub

    ' ReSharper restore InconsistentNaming
#End Region

End Class
