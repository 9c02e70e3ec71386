' Lays out a DataTable as a paged, bordered grid report on an EasyPdfDocument, with a title, an
' optional FiliaalNaam line, a column header band, alternating row fills and a page-number footer.
' AddGridReportToDocument drives the work: it calls the overridable InitColumns and GetData hooks,
' then for each page draws the rows, the frame and the headers, in that order. Rows continue
' across pages through RegelIndex, so each page picks up where the previous one stopped. Layout
' state such as CurrentX/Y, HoldX/Y, brush, font and Buffer lives on the PDF document and is
' passed between the draw methods, so their call order matters. A second class supplies numeric
' scale-mode codes.
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms

Public Class EasyReport
    ''' <summary>
    ''' Dark fill for the title text, the header band, the frame lines and the footer band; the text
    ''' inside those bands is drawn in white over it.
    ''' </summary>
    Protected BrushDark As New System.Drawing.SolidBrush(Color.FromArgb(0, 111, 182))
    ''' <summary>
    ''' Light fill for every other data row when AlternatingRow is set.
    ''' </summary>
    Protected BrushLight As New System.Drawing.SolidBrush(Color.FromArgb(225, 243, 255))

    Private m_pdfDoc As EasyPdfDocument
    Private m_alternatingRow As Boolean
    Private m_columns As New List(Of EasyReportColumn)
    Private m_filiaalNaam As String
    Private m_gridData As DataTable
    ''' <summary>
    ''' Shown in a centred box when GridData has no rows; setting it to null or empty suppresses the
    ''' box.
    ''' </summary>
    Private m_emptyText As String = "Niets gevonden."
    Private m_pageCount As Integer = 0
    Private m_pageIndex As Integer = 0
    Private m_priority As Boolean
    ''' <summary>
    ''' Index of the next GridData row to draw; nothing in this class resets it, so it carries the
    ''' position from one page to the next.
    ''' </summary>
    Private m_regelIndex As Integer = 0
    ''' <summary>
    ''' Maximum number of rows DrawRegels draws on one page.
    ''' </summary>
    Private m_regelsPerPage As Integer = 10
    Private m_reportTitle As String

    Public Property PdfDoc() As EasyPdfDocument
        Get
            Return m_pdfDoc
        End Get
        Set(ByVal value As EasyPdfDocument)
            m_pdfDoc = value
        End Set
    End Property

    Public Property AlternatingRow() As Boolean
        Get
            Return m_alternatingRow
        End Get
        Set(ByVal value As Boolean)
            m_alternatingRow = value
        End Set
    End Property
    Public ReadOnly Property Columns() As List(Of EasyReportColumn)
        Get
            Return m_columns
        End Get
    End Property

    Public Property FiliaalNaam() As String
        Get
            Return m_filiaalNaam
        End Get
        Set(ByVal value As String)
            m_filiaalNaam = value
        End Set
    End Property

    Public Property GridData() As DataTable
        Get
            Return m_gridData
        End Get
        Set(ByVal value As DataTable)
            m_gridData = value
        End Set
    End Property

    Public Property EmptyText() As String
        Get
            Return m_emptyText
        End Get
        Set(ByVal value As String)
            m_emptyText = value
        End Set
    End Property

    ''' <summary>
    ''' True while rows remain after the last one drawn; e.g. with 25 rows and RegelIndex 20 it is
    ''' still True, and it becomes False once RegelIndex reaches 25.
    ''' </summary>
    Public ReadOnly Property NeedMorePages() As Boolean
        Get
            Return RegelIndex < GridData.Rows.Count
        End Get
    End Property

    Public Property PageCount() As Integer
        Get
            Return m_pageCount
        End Get
        Set(ByVal value As Integer)
            m_pageCount = value
        End Set
    End Property

    Public Property PageIndex() As Integer
        Get
            Return m_pageIndex
        End Get
        Set(ByVal value As Integer)
            m_pageIndex = value
        End Set
    End Property

    Public Property Priority() As Boolean
        Get
            Return m_priority
        End Get
        Set(ByVal value As Boolean)
            m_priority = value
        End Set
    End Property

    Public Property RegelIndex() As Integer
        Get
            Return m_regelIndex
        End Get
        Set(ByVal value As Integer)
            m_regelIndex = value
        End Set
    End Property
    Public Property RegelsPerPage() As Integer
        Get
            Return m_regelsPerPage
        End Get
        Set(ByVal value As Integer)
            m_regelsPerPage = value
        End Set
    End Property


    Public Property ReportTitle() As String
        Get
            Return m_reportTitle
        End Get
        Set(ByVal value As String)
            m_reportTitle = value
        End Set
    End Property


    ''' <summary>
    ''' Builds the whole grid report. PageCount must already hold the page total when the loop
    ''' starts; the base class leaves it at 0, so with the empty hooks no page is added. Example: 25
    ''' rows at 10 per page with PageCount 3 gives rows 0–9, 10–19 and 20–24. The bookmark is added
    ''' only on the first page.
    ''' </summary>
    Public Overridable Sub AddGridReportToDocument()
        InitColumns()
        GetData()

        For intPage As Integer = 1 To PageCount
            PdfDoc.NewPage(True)
            PdfDoc.PaperKind = PaperKind.A4
            PdfDoc.Landscape = True
            If intPage = 1 Then PdfDoc.AddBookmark(ReportTitle, 0, 0)

            ' Rows are drawn before the frame. DrawGridHeaders must follow DrawGridKader because
            ' it reads the HoldY that the frame sets for the header band. DrawEmptyText draws only
            ' when GridData has no rows.
            DrawRegels()
            DrawGridKader(ReportTitle, intPage, PageCount)
            DrawGridHeaders()
            DrawEmptyText()
        Next
    End Sub

    ''' <summary>
    ''' Overridable hook with no base behaviour; nothing in this class calls it.
    ''' </summary>
    Public Overridable Sub AddReportToDocument()

    End Sub

    Protected Sub DrawEmptyText()

        ' The box is 10 cm by 2 cm, centred horizontally in MarginWidth and vertically in the area
        ' below the 1.5 cm title zone: top = BorderTop + 1.5 cm + (MarginHeight − 3.5 cm) / 2.
        If Not String.IsNullOrEmpty(m_emptyText) AndAlso GridData.Rows.Count <= 0 Then
            Dim xEmptyWidth As Single = PdfDoc.GetDotsFromCm(10)
            Dim xEmptyHeight As Single = PdfDoc.GetDotsFromCm(2)
            PdfDoc.CurrentX = PdfDoc.BorderLeft + ((PdfDoc.MarginWidth - xEmptyWidth) / 2)
            PdfDoc.CurrentY = PdfDoc.BorderTop + ((PdfDoc.MarginHeight - PdfDoc.GetDotsFromCm(1.5) - xEmptyHeight) / 2) + PdfDoc.GetDotsFromCm(1.5)

            ' Fills the box white first, then draws its four outline sides with the dark brush.
            PdfDoc.CurrentBrush = Brushes.White
            PdfDoc.DrawRect(PdfDoc.CurrentX, PdfDoc.CurrentY, xEmptyWidth, xEmptyHeight)
            PdfDoc.CurrentBrush = BrushDark

            PdfDoc.DrawLine(PdfDoc.CurrentX, PdfDoc.CurrentY, PdfDoc.CurrentX + xEmptyWidth, PdfDoc.CurrentY)
            PdfDoc.DrawLine(PdfDoc.CurrentX + xEmptyWidth, PdfDoc.CurrentY, PdfDoc.CurrentX + xEmptyWidth, PdfDoc.CurrentY + xEmptyHeight)
            PdfDoc.DrawLine(PdfDoc.CurrentX + xEmptyWidth, PdfDoc.CurrentY + xEmptyHeight, PdfDoc.CurrentX, PdfDoc.CurrentY + xEmptyHeight)
            PdfDoc.DrawLine(PdfDoc.CurrentX, PdfDoc.CurrentY + xEmptyHeight, PdfDoc.CurrentX, PdfDoc.CurrentY)

            PdfDoc.Buffer = EmptyText

            ' Centres the text inside the box using its measured width and height.
            PdfDoc.CurrentX += (xEmptyWidth - PdfDoc.TextWidth(PdfDoc.Buffer)) / 2
            PdfDoc.CurrentY += (xEmptyHeight - PdfDoc.TextHeight(PdfDoc.Buffer)) / 2
            PdfDoc.DrawString(PdfDoc.Buffer)
        End If
    End Sub

    ''' <summary>
    ''' Writes one cell at the current position, using the value's ToString when FormatString is
    ''' empty and otherwise String.Format with the value as argument 0.
    ''' </summary>
    Protected Sub DrawFormattedField(ByVal row As DataRow, ByVal col As EasyReportColumn)
        If String.IsNullOrEmpty(col.FormatString) Then
            PdfDoc.Buffer = row(col.DataField).ToString
        Else
            PdfDoc.Buffer = String.Format(col.FormatString, row(col.DataField))
        End If
        Dim sngBufferWidth As Single = PdfDoc.TextWidth(PdfDoc.Buffer)
        ' Right alignment shifts X so the text ends 0.2 cm before the column's right edge; e.g. a
        ' 3 cm column holding 1 cm of text moves X on by 1.8 cm.
        If col.TextAlignment = HorizontalAlignment.Right Then
            PdfDoc.CurrentX += col.Width - sngBufferWidth - PdfDoc.GetDotsFromCm(0.2)
        End If
        ' The second argument is the column width less 0.4 cm.
        PdfDoc.DrawString(PdfDoc.Buffer, col.Width - PdfDoc.GetDotsFromCm(0.4))
    End Sub

    ''' <summary>
    ''' Writes the header text of each non-sub column in white bold onto the dark band drawn by
    ''' DrawGridKader.
    ''' </summary>
    Protected Sub DrawGridHeaders()
        PdfDoc.CurrentFont = New Font("Arial Narrow", 10, FontStyle.Bold)
        PdfDoc.CurrentBrush = Brushes.White
        ' The sample text only measures a line height, so that the headers sit vertically centred
        ' in the 0.5 cm band starting at HoldY.
        PdfDoc.Buffer = "TEST"
        PdfDoc.CurrentX = PdfDoc.BorderLeft + PdfDoc.GetDotsFromCm(0.1)
        PdfDoc.CurrentY = PdfDoc.HoldY + ((PdfDoc.GetDotsFromCm(0.5) - PdfDoc.TextHeight(PdfDoc.Buffer)) / 2)
        For Each col As EasyReportColumn In m_columns
            If (col.SubColumn = False) Then
                ' HoldX keeps the column start, so a right-alignment shift never moves the next
                ' column's position.
                PdfDoc.HoldX = PdfDoc.CurrentX
                PdfDoc.Buffer = col.HeaderText
                Dim sngBufferWidth As Single = PdfDoc.TextWidth(PdfDoc.Buffer)
                If col.TextAlignment = HorizontalAlignment.Right Then
                    PdfDoc.CurrentX += col.Width - sngBufferWidth - PdfDoc.GetDotsFromCm(0.2)
                End If
                PdfDoc.DrawString(col.HeaderText)
                PdfDoc.CurrentX = PdfDoc.HoldX
                PdfDoc.CurrentX += col.Width
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the page frame: the title and FiliaalNaam at the top, a dark 0.5 cm header band 1.5 cm
    ''' below BorderTop, the side and bottom lines, the column separators, and a dark footer band
    ''' holding the page label.
    ''' </summary>
    Protected Sub DrawGridKader(ByVal headerText As String, ByVal pageIndex As Integer, ByVal pageCount As Integer)
        PdfDoc.CurrentX = PdfDoc.BorderLeft
        PdfDoc.CurrentY = PdfDoc.BorderTop

        PdfDoc.CurrentBrush = BrushDark
        PdfDoc.CurrentFont = New Font("Arial Narrow", 14, FontStyle.Bold)
        PdfDoc.DrawStringCRLF(headerText)
        PdfDoc.CurrentFont = New Font("Arial Narrow", 12, FontStyle.Regular)
        If Not String.IsNullOrEmpty(FiliaalNaam) Then
            PdfDoc.DrawString(FiliaalNaam)
        End If

        PdfDoc.CurrentX = PdfDoc.BorderLeft
        PdfDoc.CurrentY = PdfDoc.BorderTop + PdfDoc.GetDotsFromCm(1.5)
        ' HoldY marks the top of the header band; the vertical lines start here, and
        ' DrawGridHeaders reads it later.
        PdfDoc.HoldY = PdfDoc.CurrentY
        PdfDoc.DrawRect(PdfDoc.BorderLeft, PdfDoc.CurrentY, PdfDoc.MarginWidth, PdfDoc.GetDotsFromCm(0.5))
        PdfDoc.CurrentBrush = BrushDark
        PdfDoc.DrawLine(PdfDoc.MarginLeft, PdfDoc.HoldY, PdfDoc.MarginLeft, PdfDoc.BorderBottom)
        PdfDoc.DrawLine(PdfDoc.BorderRight, PdfDoc.HoldY, PdfDoc.BorderRight, PdfDoc.BorderBottom)
        PdfDoc.DrawLine(PdfDoc.MarginLeft, PdfDoc.BorderBottom, PdfDoc.BorderRight, PdfDoc.BorderBottom)

        PdfDoc.CurrentY = PdfDoc.BorderBottom - PdfDoc.GetDotsFromCm(0.5)
        PdfDoc.DrawRect(PdfDoc.MarginLeft, PdfDoc.CurrentY, PdfDoc.MarginWidth, PdfDoc.GetDotsFromCm(0.5))
        PdfDoc.CurrentBrush = BrushDark

        PdfDoc.CurrentX = PdfDoc.MarginLeft
        ' n counts every column, sub columns included, so the last-position check compares against
        ' the full Columns count.
        Dim n As Integer = 0
        For Each col As EasyReportColumn In Columns
            If (col.SubColumn = False) Then
                PdfDoc.CurrentX += col.Width
                If n < (Columns.Count - 1) Then
                    PdfDoc.DrawLine(PdfDoc.CurrentX, PdfDoc.HoldY, PdfDoc.CurrentX, PdfDoc.BorderBottom)
                End If
            End If
            n += 1
        Next

        PdfDoc.CurrentFont = New Font("Arial Narrow", 10, FontStyle.Bold)
        ' Page label, e.g. "Pagina 2 / 3", right-aligned 0.1 cm inside BorderRight and vertically
        ' centred in the footer band.
        PdfDoc.Buffer = "Pagina " & pageIndex.ToString & " / " & pageCount.ToString
        PdfDoc.CurrentX = PdfDoc.BorderRight - PdfDoc.TextWidth(PdfDoc.Buffer) - PdfDoc.GetDotsFromCm(0.1)
        PdfDoc.CurrentY = (PdfDoc.BorderBottom - PdfDoc.GetDotsFromCm(0.5)) + ((PdfDoc.GetDotsFromCm(0.5) - PdfDoc.TextHeight(PdfDoc.Buffer)) / 2)
        PdfDoc.CurrentBrush = Brushes.White
        PdfDoc.DrawString(PdfDoc.Buffer)

        ' Leaves the position at MarginTop + 3.2 cm with a black brush for whatever is drawn next.
        PdfDoc.CurrentX = PdfDoc.MarginLeft
        PdfDoc.CurrentY = PdfDoc.MarginTop + PdfDoc.GetDotsFromCm(3.2)
        PdfDoc.CurrentBrush = Brushes.Black
    End Sub

    ''' <summary>
    ''' Draws one data row starting at CurrentY and leaves CurrentY at the top of the next row.
    ''' </summary>
    Protected Overridable Sub DrawRegel(ByVal row As DataRow)
        ' Height in cm is 0.4, or 0.8 if any column is a sub column; in that case the sub columns
        ' take the lower half of the row.
        Dim sngRowHeight As Single = 0.4
        Dim blnHasSubColumn As Boolean = False
        For Each col As EasyReportColumn In Columns
            If col.SubColumn Then
                sngRowHeight *= 2
                blnHasSubColumn = True
                Exit For
            End If
        Next

        If AlternatingRow Then
            PdfDoc.CurrentBrush = BrushLight
        Else
            PdfDoc.CurrentBrush = Brushes.White
        End If
        ' HoldY keeps the row top, both for placing the text and for advancing to the next row.
        PdfDoc.HoldY = PdfDoc.CurrentY
        PdfDoc.DrawRect(PdfDoc.BorderLeft, PdfDoc.CurrentY, PdfDoc.MarginWidth, PdfDoc.GetDotsFromCm(sngRowHeight))

        PdfDoc.CurrentFont = New Font("Arial Narrow", 9, FontStyle.Regular)
        PdfDoc.CurrentBrush = Brushes.Black
        ' The sample text measures a line height to centre the text in the row, or in its top half
        ' when sub columns exist.
        PdfDoc.Buffer = "TEST"
        PdfDoc.CurrentX = PdfDoc.BorderLeft + PdfDoc.GetDotsFromCm(0.1)
        If blnHasSubColumn Then
            PdfDoc.CurrentY = PdfDoc.HoldY + ((PdfDoc.GetDotsFromCm(sngRowHeight / 2) - PdfDoc.TextHeight(PdfDoc.Buffer)) / 2)
        Else
            PdfDoc.CurrentY = PdfDoc.HoldY + ((PdfDoc.GetDotsFromCm(sngRowHeight) - PdfDoc.TextHeight(PdfDoc.Buffer)) / 2)
        End If

        Dim n As Integer = 0
        For Each col As EasyReportColumn In Columns
            PdfDoc.HoldX = PdfDoc.CurrentX
            ' A sub column takes no width of its own. CurrentX is at the right edge of the
            ' preceding column, so subtracting that column's width puts the value under it, one
            ' half-row lower; e.g. after a 3 cm column starting at 2 cm, X goes from 5 cm back to
            ' 2 cm.
            If col.SubColumn Then
                Dim sngTextY As Single = PdfDoc.CurrentY
                PdfDoc.CurrentX -= Columns(n - 1).Width
                PdfDoc.CurrentY += PdfDoc.GetDotsFromCm(sngRowHeight / 2)
                DrawFormattedField(row, col)
                PdfDoc.CurrentY = sngTextY
            Else
                DrawFormattedField(row, col)
            End If
            PdfDoc.CurrentX = PdfDoc.HoldX
            If (col.SubColumn = False) Then PdfDoc.CurrentX += col.Width
            n += 1
        Next
        PdfDoc.CurrentY = PdfDoc.HoldY + PdfDoc.GetDotsFromCm(sngRowHeight)
        ' Flips the fill for the next row.
        AlternatingRow = Not AlternatingRow
    End Sub

    ''' <summary>
    ''' Draws up to RegelsPerPage rows starting at RegelIndex, advancing RegelIndex for each row
    ''' drawn.
    ''' </summary>
    Protected Sub DrawRegels()
        ' Each page starts with a white row.
        AlternatingRow = False
        ' The first row sits 2.1 cm below BorderTop, just under the header band that ends at 2.0
        ' cm.
        PdfDoc.CurrentY = PdfDoc.BorderTop + PdfDoc.GetDotsFromCm(2.1)
        Dim i As Integer = RegelsPerPage
        While (RegelIndex < GridData.Rows.Count) And (i > 0)
            DrawRegel(GridData.Rows(RegelIndex))
            RegelIndex += 1
            i -= 1
        End While
    End Sub

    ''' <summary>
    ''' Hook called by AddGridReportToDocument after InitColumns and before any drawing; the base
    ''' does nothing.
    ''' </summary>
    Protected Overridable Sub GetData()

    End Sub

    ''' <summary>
    ''' Hook called first by AddGridReportToDocument; the base adds no columns.
    ''' </summary>
    Protected Overridable Sub InitColumns()

    End Sub

End Class

''' <summary>
''' Exposes eight scale-mode codes, 0 through 7, as shared read-only Short properties, and the class
''' is marked visible to COM.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)> Public Class EasyScaleModeConstants
    Public Shared ReadOnly Property vbUser() As Short
        Get
            Return 0
        End Get
    End Property
    Public Shared ReadOnly Property vbTwips() As Short
        Get
            Return 1
        End Get
    End Property
    Public Shared ReadOnly Property vbPoints() As Short
        Get
            Return 2
        End Get
    End Property
    Public Shared ReadOnly Property vbPixels() As Short
        Get
            Return 3
        End Get
    End Property
    Public Shared ReadOnly Property vbCharacters() As Short
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property vbInches() As Short
        Get
            Return 5
        End Get
    End Property
    Public Shared ReadOnly Property vbMillimeters() As Short
        Get
            Return 6
        End Get
    End Property
    Public Shared ReadOnly Property vbCentimeters() As Short
        Get
            Return 7
        End Get
    End Property
End Class
