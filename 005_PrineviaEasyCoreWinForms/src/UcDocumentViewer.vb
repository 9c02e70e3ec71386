' Shows one document at a time inside the panel pcMain. Depending on the ShowDocument or ShowImage
' overload called, it uses a PDF viewer, a rich text editor, a spreadsheet control, a picture box,
' a master-detail grid bound to a DataSet, or a control the caller supplies. The byte-array
' overloads all pass through the document-type overload into SetEditor, which maps the type to an
' editor kind, builds and loads that editor, and records it in m_ControlActive and m_ActiveEditor.
' The function-key, print, save and mail routines then branch on m_ActiveEditor. Every new display
' and every close goes through ClearDocument, which first lets NeedsToBeSaved hand edited rich
' text back through the SaveData event with the stored id, and only then disposes the controls.
Option Explicit On
Option Strict On

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Runtime.InteropServices
Imports DevExpress.XtraRichEdit.Services
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraCharts.Designer.Native
Imports System.Drawing.Printing
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen

Public Class UcDocumentViewer
    Inherits UcBaseFunctionkeysDevX

    Private WithEvents m_ControlPDF As EasyControls.PDFViewer = Nothing
    Private WithEvents m_ControlRichEdit As EasyControls.RichEditControl = Nothing
    Private WithEvents m_ControlSpreadSheet As EasyControls.SpreadsheetControl = Nothing
    Private WithEvents m_ControlPicturebox As EasyControls.PictureBox = Nothing
    ''' <summary>
    ''' Points at whatever is currently shown from SetEditor or ShowImage: one of the four editor
    ''' fields, or the error label from SetEditor. The grid and custom-control overloads leave it
    ''' Nothing, so print, save and mail do nothing for them. Because it is WithEvents, every
    ''' control assigned here is bound to the Enter handler automatically.
    ''' </summary>
    Private WithEvents m_ControlActive As Control = Nothing
    ''' <summary>
    ''' Cleared on load, clear and a confirmed save, and set only by the ContentChanged handler once
    ''' the editor is initialized and editable.
    ''' </summary>
    Private m_DataChanged As Boolean = False
    ''' <summary>
    ''' Assigning Nothing gives the enum's zero value; ClearDocument resets it that way, and
    ''' SetEditor stores a type only when it maps to a known editor.
    ''' </summary>
    Private m_DocumentType As EcDocumentTypes.DocumentTypes = Nothing
    ''' <summary>
    ''' Selects which branch the function keys, print, save and mail take. SetEditor sets Unknwon
    ''' explicitly when no editor could be built.
    ''' </summary>
    Private m_ActiveEditor As EcDocumentTypes.EditorTypes = Nothing
    ''' <summary>
    ''' Makes the first ContentChanged event after an editor is created count as loading, not as a
    ''' user edit; ClearDocument resets it.
    ''' </summary>
    Private m_RicheditInitialized As Boolean = False
    ''' <summary>
    ''' Opaque caller value from ShowDocument, returned unchanged with SaveData so the caller can
    ''' tell which record the bytes belong to.
    ''' </summary>
    Private m_id As Object = Nothing
    ''' <summary>
    ''' The control's font captured at construction. SetEditor uses it as the default rich-text
    ''' font, or only its size for txt files shown in Courier New.
    ''' </summary>
    Private m_DefaultFont As System.Drawing.Font = Nothing

    ''' <summary>
    ''' Raised only from NeedsToBeSaved, after the user agrees to save, with the serialized
    ''' rich-edit content in its current format and the id from ShowDocument.
    ''' </summary>
    Public Event SaveData(ByRef data() As Byte, ByRef id As Object)
    ''' <summary>
    ''' When empty, the Filename getter derives a name from Titel instead.
    ''' </summary>
    Private m_filename As String = ""
    ''' <summary>
    ''' Read when an editor is created, not afterwards. SetEditor copies it into the RichEdit and
    ''' Spreadsheet ReadOnly flags, and the grid and custom-control overloads force it to True.
    ''' </summary>
    Private m_alleenLezen As Boolean = True
    <Browsable(False)>
    Public Property MailComponent As IMailComponent = Nothing
    Private m_HighliteSearchText As String = ""
    Public Sub New()
        InitializeComponent()
        ' Font is read only at run time; in the designer m_DefaultFont stays Nothing.
        If Not GlobalFunctions.IsDesignMode() Then
            m_DefaultFont = Font
        End If
    End Sub
    Private Sub UcDocumentViewer__AllowClose(ByRef allow As Boolean) Handles Me._AllowClose
        allow = True
    End Sub
    ''' <summary>
    ''' Rebuilds the key bar for the current editor. F4 is always present. PDF gets mail, print,
    ''' export, page-fit and width-fit. RichEdit gets mail, print/export when its control allows
    ''' printing, and three zoom keys. Other editor values fall to the zoom-only branch. Picturebox
    ''' and Unknwon get only F4.
    ''' </summary>
    Private Sub UcDocumentViewer__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoets(FunctionButton.FunctionKeys.F4_Terug, My.Resources.Resources.cancel_text, True, False, control)
        If m_ActiveEditor <> EcDocumentTypes.EditorTypes.Unknwon AndAlso m_ActiveEditor <> EcDocumentTypes.EditorTypes.Picturebox Then
            If m_ActiveEditor = EcDocumentTypes.EditorTypes.PDF Then
                If IsMailingAvailable Then _SetFunctietoets(FunctionButton.FunctionKeys.F7_Onderhoud, "Mailen", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F8, "Afdrukken", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F9_Opslaan, "Exporteren", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F11, "Pagina", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F12_Verwerk, "Zoom 100%", True, False, control)
            ElseIf m_ActiveEditor = EcDocumentTypes.EditorTypes.RichEdit Then
                If IsMailingAvailable Then _SetFunctietoets(FunctionButton.FunctionKeys.F7_Onderhoud, "Mailen", True, False, control)
                If m_ControlRichEdit.IsPrintingAvailable Then
                    _SetFunctietoets(FunctionButton.FunctionKeys.F8, "Afdrukken", True, False, control)
                    _SetFunctietoets(FunctionButton.FunctionKeys.F9_Opslaan, "Exporteren", True, False, control)
                End If
                _SetFunctietoets(FunctionButton.FunctionKeys.F10, "Inzoomen", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F11, "Uitzoomen", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F12_Verwerk, "Zoom 100%", True, False, control)
            Else
                _SetFunctietoets(FunctionButton.FunctionKeys.F10, "Inzoomen", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F11, "Uitzoomen", True, False, control)
                _SetFunctietoets(FunctionButton.FunctionKeys.F12_Verwerk, "Zoom 100%", True, False, control)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Routes each key to the action for the current editor. A key with no case for that editor,
    ''' such as F10 on PDF, does nothing.
    ''' </summary>
    Private Sub UcDocumentViewer__FunctietoetsIngedrukt(ByVal functietoets As FunctionButton.FunctionKeys, ByRef control As System.Windows.Forms.Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case FunctionButton.FunctionKeys.F4_Terug
                Close(False)
            Case FunctionButton.FunctionKeys.F7_Onderhoud
                MailCurrentDocument()
            Case FunctionButton.FunctionKeys.F8
                PrintCurrentDocument()
            Case FunctionButton.FunctionKeys.F9_Opslaan
                SaveCurrentDocument()
            Case FunctionButton.FunctionKeys.F10
                Select Case m_ActiveEditor
                    Case EcDocumentTypes.EditorTypes.RichEdit
                        ' Each press adds 0.1 to the factor: starting at 1.0, two presses give
                        ' 1.2, and F12 resets it to 1.0.
                        m_ControlRichEdit.ActiveView.ZoomFactor += 0.1F
                    Case EcDocumentTypes.EditorTypes.Workbook
                        m_ControlSpreadSheet.ActiveView.ZoomFactor += 0.1F
                End Select
            Case FunctionButton.FunctionKeys.F11
                Select Case m_ActiveEditor
                    Case EcDocumentTypes.EditorTypes.PDF
                        ' After the factor changes, ZoomMode is switched to FitToVisible, so the
                        ' PDF page is fitted to the visible area.
                        m_ControlPDF.ZoomFactor -= 1.0F
                        m_ControlPDF.ZoomMode = PdfZoomMode.FitToVisible
                    Case EcDocumentTypes.EditorTypes.RichEdit
                        m_ControlRichEdit.ActiveView.ZoomFactor -= 0.1F
                    Case EcDocumentTypes.EditorTypes.Workbook
                        m_ControlSpreadSheet.ActiveView.ZoomFactor -= 0.1F
                End Select
            Case FunctionButton.FunctionKeys.F12_Verwerk
                Select Case m_ActiveEditor
                    Case EcDocumentTypes.EditorTypes.PDF
                        ' For PDF, F12 switches to fit-to-width mode instead of setting a fixed
                        ' factor.
                        m_ControlPDF.ZoomMode = PdfZoomMode.FitToWidth
                    Case EcDocumentTypes.EditorTypes.RichEdit
                        m_ControlRichEdit.ActiveView.ZoomFactor = 1.0F
                    Case EcDocumentTypes.EditorTypes.Workbook
                        m_ControlSpreadSheet.ActiveView.ZoomFactor = 1.0F
                End Select
        End Select
    End Sub
#Region "Properties"
    ''' <summary>
    ''' Nothing while a grid or caller-supplied control is shown, because those overloads do not set
    ''' m_ControlActive.
    ''' </summary>
    Public ReadOnly Property DocumentControl() As Control
        Get
            Return m_ControlActive
        End Get
    End Property
    ''' <summary>
    ''' An explicitly set name wins. Otherwise Titel is stripped to letters, digits and separator
    ''' characters (such as spaces) and the extension of the current document type is appended.
    ''' Example: Titel "Offerte #12/3" with type docx gives "Offerte 123.docx".
    ''' </summary>
    Public Property Filename As String
        Get
            If String.IsNullOrEmpty(m_filename) Then
                Return New String(Titel.
                                  Where(Function(c As Char) Char.IsLetterOrDigit(c) OrElse Char.IsSeparator(c)).
                                  ToArray()) & docTypeToExtention(m_DocumentType)
            Else
                Return m_filename
            End If
        End Get
        Set(value As String)
            m_filename = value
        End Set
    End Property


    ''' <summary>
    ''' Stored in the base control's Caption, so the title shown and the default file name always
    ''' agree.
    ''' </summary>
    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "Tekst invoer...")>
    Public Property Titel As String
        Get
            Return MyBase.Caption
        End Get
        Set(waarde As String)
            MyBase.Caption = waarde
        End Set
    End Property
    ''' <summary>
    ''' Changing this does not alter an editor that is already open, except when HighliteSearchText
    ''' is cleared and ReadOnly is reapplied from it.
    ''' </summary>
    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), "True")>
    Public Property AlleenLezen As Boolean
        Get
            Return m_alleenLezen
        End Get
        Set(waarde As Boolean)
            m_alleenLezen = waarde
        End Set
    End Property
    Public Property ContentImage As System.Drawing.Image
        Get
            Return pcMain.ContentImage
        End Get
        Set(value As System.Drawing.Image)
            pcMain.ContentImage = value
        End Set
    End Property
    Public Property ContentImageAlignment As System.Drawing.ContentAlignment
        Get
            Return pcMain.ContentImageAlignment
        End Get
        Set(value As System.Drawing.ContentAlignment)
            pcMain.ContentImageAlignment = value
        End Set
    End Property
    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), "True")>
    Public Property DocumentBorder As DevExpress.XtraEditors.Controls.BorderStyles
        Get
            Return pcMain.BorderStyle
        End Get
        Set(waarde As DevExpress.XtraEditors.Controls.BorderStyles)
            pcMain.BorderStyle = waarde
        End Set
    End Property
    ''' <summary>
    ''' Only RichEdit (when its control allows printing) and an opened PDF can return True.
    ''' Spreadsheet, picture, label, grid and custom controls always report False.
    ''' </summary>
    Public ReadOnly Property IsPrintingAvailable As Boolean
        Get
            IsPrintingAvailable = False
            If m_ControlActive IsNot Nothing Then
                Select Case m_ActiveEditor
                    Case EcDocumentTypes.EditorTypes.RichEdit : IsPrintingAvailable = m_ControlRichEdit.IsPrintingAvailable
                    Case EcDocumentTypes.EditorTypes.PDF : IsPrintingAvailable = m_ControlPDF.IsDocumentOpened
                End Select
            End If
        End Get
    End Property
    ''' <summary>
    ''' RichEdit can always be saved while active; PDF only once a document is opened. All other
    ''' editors return False.
    ''' </summary>
    Public ReadOnly Property IsSavingAvailable As Boolean
        Get
            IsSavingAvailable = False
            If m_ControlActive IsNot Nothing Then
                Select Case m_ActiveEditor
                    Case EcDocumentTypes.EditorTypes.RichEdit : IsSavingAvailable = True
                    Case EcDocumentTypes.EditorTypes.PDF : IsSavingAvailable = m_ControlPDF.IsDocumentOpened
                End Select
            End If
        End Get
    End Property
    Public ReadOnly Property IsMailingAvailable As Boolean
        Get
            Return MailComponent IsNot Nothing AndAlso IsSavingAvailable
        End Get
    End Property
    ''' <summary>
    ''' Acts only when the value actually changes and a rich-edit control is active; otherwise the
    ''' text is just stored. SetEditor and ClearDocument reset the field to "" without touching any
    ''' editor.
    ''' </summary>
    Public Property HighliteSearchText As String
        Get
            Return m_HighliteSearchText
        End Get
        Set(ByVal value As String)
            If value <> m_HighliteSearchText Then
                m_HighliteSearchText = value
                If TypeOf m_ControlActive Is EasyControls.RichEditControl Then
                    ' A non-empty term locks the editor read-only and installs a highlight service
                    ' for that single term in lime. ForceExecute applies the highlighting
                    ' immediately instead of waiting for the next content change.
                    If Not String.IsNullOrEmpty(m_HighliteSearchText) Then
                        With DirectCast(m_ControlActive, EasyControls.RichEditControl)
                            .ReadOnly = True
                            Dim myService As New CustomSyntaxHighlightService(.Document, New List(Of String) From {m_HighliteSearchText}, System.Drawing.Color.Lime)
                            .ReplaceService(Of DevExpress.XtraRichEdit.Services.ISyntaxHighlightService)(myService)
                            myService.ForceExecute()
                        End With
                    Else
                        With DirectCast(m_ControlActive, EasyControls.RichEditControl)
                            ' Clearing the term restores the read-only state from AlleenLezen and
                            ' removes the custom highlight service by replacing it with Nothing.
                            .ReadOnly = AlleenLezen
                            .ReplaceService(Of DevExpress.XtraRichEdit.Services.ISyntaxHighlightService)(Nothing)
                        End With
                    End If
                End If
            End If
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Passes a local Nothing as the id, so any later SaveData for this document carries Nothing.
    ''' </summary>
    Public Overloads Function ShowDocument(ByRef data() As Byte, ByVal fileExtension As String, ByVal title As String) As Boolean
        Dim id As Object = Nothing
        Return ShowDocument(data, fileExtension, title, id)
    End Function
    Public Overloads Function ShowDocument(ByVal data() As Byte, ByVal documentType As EcDocumentTypes.DocumentTypes, ByVal title As String, ByRef id As Object) As Boolean
        ' ClearDocument must run before Titel and m_id are overwritten: its save prompt raises
        ' SaveData with the previous document's id and content.
        ClearDocument()
        Titel = title
        m_id = id
        Return SetEditor(data, documentType)
    End Function
    ''' <summary>
    ''' Shows Tables(0) read-only in gcSimpleGrid. With a second table, rows are linked to Tables(1)
    ''' through the "SubRegels" relation and shown as a detail level. It returns False when data is
    ''' Nothing or has no tables, in which case the panel is already empty.
    ''' </summary>
    Public Overloads Function ShowDocument(ByVal data As DataSet, ByVal title As String, ByVal showHeaders As Boolean, ByVal autoSizeColumns As Boolean) As Boolean
        ClearDocument()
        Titel = title
        m_id = Nothing
        If data IsNot Nothing AndAlso data.Tables.Count > 0 Then
            AlleenLezen = True
            gvSimpleGrid.OptionsView.ColumnAutoWidth = True
            If data.Tables().Count > 1 Then
                ' 1 or more sublevels in data.Tables(1)
                Dim dc1 As DataColumn = data.Tables(0).Columns("ohd_UniqueID")
                Dim dc2 As DataColumn = data.Tables(1).Columns("ohds_OrderDetailID")
                ' Added only if absent, so showing the same DataSet again does not try to add a
                ' second relation with the same name.
                If data.Relations("SubRegels") Is Nothing Then
                    data.Relations.Add("SubRegels", dc1, dc2)
                End If
            End If
            gcSimpleGrid.DataSource = data.Tables(0)
            gcSimpleGrid.Dock = DockStyle.Fill
            gvSimpleGrid.OptionsView.ShowColumnHeaders = showHeaders
            pcMain.Controls.Add(gcSimpleGrid)
            If autoSizeColumns Then
                ' Best-fit measures at most the first 50 rows, which keeps sizing cheap on large
                ' tables.
                gvSimpleGrid.OptionsView.BestFitMaxRowCount = 50
                gvSimpleGrid.BestFitColumns()
            End If
            ' Read after the data source is bound, so column info reflects the actual column
            ' types.
            Dim lColInfo As GridColumnsInfo = DirectCast(gvSimpleGrid.GetViewInfo, GridViewInfo).ColumnsInfo                          ' Get columns align info
            For Each col As GridColumn In gvSimpleGrid.Columns
                ' Any field containing "ohd_", including the key the relation uses, gets
                ' VisibleIndex -1 so it is hidden. Every other header takes the default alignment
                ' of its cell values, so a column whose values align to the far side gets a
                ' far-aligned header.
                If col.FieldName.Contains("ohd_") Then
                    col.VisibleIndex = -1 ' so the hidden column is at the end
                Else
                    col.AppearanceHeader.TextOptions.HAlignment = lColInfo(col).Info.DefaultValueAlignment ' set the Column Header align
                    col.AppearanceHeader.Options.UseTextOptions = True                                      ' set the flag
                End If
            Next
            ' Forces the grid to build its views before the level tree is extended with the detail
            ' view.
            gcSimpleGrid.ForceInitialize()
            ' set up the detailgrid
            If data.Tables.Count > 1 Then
                Dim DetailGrid As GridView = New GridView(gcSimpleGrid)
                ' The detail view copies the main view's settings, and its level node must be
                ' named exactly like the relation ("SubRegels") for the grid to attach it to those
                ' child rows.
                DetailGrid.Assign(gvSimpleGrid, False)
                gcSimpleGrid.LevelTree.Nodes.Add("SubRegels", DetailGrid)
                DetailGrid.ViewCaption = "Samengestelde artikelen"

            End If
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The caller keeps ownership. ClearDocument only removes this control from pcMain and does not
    ''' dispose it, since it is not stored in any field.
    ''' </summary>
    Public Overloads Function ShowDocument(ByRef myControl As Control, ByVal title As String) As Boolean
        ClearDocument()
        Titel = title
        m_id = Nothing
        If myControl IsNot Nothing Then
            AlleenLezen = True
            myControl.Margin = New Padding(0)
            myControl.Padding = New Padding(0)
            myControl.Dock = DockStyle.Fill
            pcMain.Controls.Add(myControl)
            Return True
        Else
            Return False
        End If
    End Function
    Public Overloads Function ShowDocument(ByVal data() As Byte, ByVal fileExtension As String, ByVal title As String, ByRef id As Object) As Boolean
        ' Maps the extension to a document type and defers to the type overload, so unknown
        ' extensions end in SetEditor's error label.
        Return ShowDocument(data, EcDocumentTypes.fileExtentionToDocType(fileExtension), title, id)
    End Function

    ''' <summary>
    ''' Uses the given Image object directly rather than loading bytes, and sets the picture editor
    ''' state the same way SetEditor does.
    ''' </summary>
    Public Overloads Function ShowImage(ByVal data As System.Drawing.Image, ByVal title As String) As Boolean
        ClearDocument()
        Titel = title
        m_ControlPicturebox = New EasyControls.PictureBox
        m_ControlPicturebox.Image = data
        m_ControlPicturebox.SizeMode = PictureBoxSizeMode.Zoom
        m_ControlPicturebox.BorderStyle = System.Windows.Forms.BorderStyle.None
        m_ControlActive = m_ControlPicturebox
        CaptionImage = My.Resources.Resources.photo_landscape_16x16
        m_ActiveEditor = EcDocumentTypes.EditorTypes.Picturebox
        m_ControlActive.Dock = DockStyle.Fill
        m_ControlActive.Margin = New Padding(0)
        m_ControlActive.Padding = New Padding(0)
        pcMain.Controls.Add(m_ControlActive)
        Return True
    End Function
    ''' <summary>
    ''' NeedsToBeSaved runs first because it reads Modified and serializes the rich-edit control,
    ''' which must still be alive. Disposing m_ControlActive also covers SetEditor's error label,
    ''' which has no other field; an editor that is also referenced there may be disposed twice.
    ''' </summary>
    Public Sub ClearDocument()
        NeedsToBeSaved()
        pcMain.Controls.Clear()
        If m_ControlPDF IsNot Nothing Then
            m_ControlPDF.CloseDocument()
            m_ControlPDF.PDFDocument = Nothing
            m_ControlPDF.Dispose()
            m_ControlPDF = Nothing
        End If
        If m_ControlPDF IsNot Nothing Then
            m_ControlPDF.CloseDocument()
            m_ControlPDF.PDFDocument = Nothing
            m_ControlPDF.Dispose()
            m_ControlPDF = Nothing
        End If
        If m_ControlPicturebox IsNot Nothing Then
            m_ControlPicturebox.Dispose()
            m_ControlPicturebox = Nothing
        End If
        If m_ControlRichEdit IsNot Nothing Then
            m_ControlRichEdit.Dispose()
            m_ControlRichEdit = Nothing
        End If
        If m_ControlSpreadSheet IsNot Nothing Then
            m_ControlSpreadSheet.Dispose()
            m_ControlSpreadSheet = Nothing
        End If
        If m_ControlActive IsNot Nothing Then
            m_ControlActive.Dispose()
            m_ControlActive = Nothing
        End If
        m_DataChanged = False
        m_DocumentType = Nothing
        m_ActiveEditor = Nothing
        m_RicheditInitialized = False
        gcSimpleGrid.DataSource = Nothing
        gvSimpleGrid.Columns.Clear()
        ' Iterates over a snapshot list while disposing each detail view, then empties the level
        ' tree so the next grid starts with no detail levels.
        For Each node As GridLevelNode In gcSimpleGrid.LevelTree.Nodes.Cast(Of GridLevelNode)().ToList()
            If node.LevelTemplate IsNot Nothing Then node.LevelTemplate.Dispose()
        Next
        gcSimpleGrid.LevelTree.Nodes.Clear()
        m_HighliteSearchText = ""
    End Sub
    ''' <summary>
    ''' Does nothing unless IsPrintingAvailable is true, so spreadsheet, picture and grid content
    ''' never print from here.
    ''' </summary>
    Public Sub PrintCurrentDocument()
        If m_ControlActive IsNot Nothing AndAlso IsPrintingAvailable Then
            Select Case m_ActiveEditor
                Case EcDocumentTypes.EditorTypes.PDF
                    m_ControlPDF.Print()
                Case EcDocumentTypes.EditorTypes.RichEdit
                    ' Margins are set on the first section only, in the document's current unit:
                    ' millimetres for txt files (SetEditor sets that), otherwise the document's
                    ' own unit. The change stays in the document after printing.
                    m_ControlRichEdit.Document.Sections(0).Margins.Left = 8
                    m_ControlRichEdit.Document.Sections(0).Margins.Right = 8
                    m_ControlRichEdit.Document.Sections(0).Margins.Top = 8
                    m_ControlRichEdit.Document.Sections(0).Margins.Bottom = 8
                    m_ControlRichEdit.ShowPrintDialog()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' RichEdit goes through SaveRichedit using the Filename property; its returned path is not
    ''' used here. PDF is saved through the viewer's own Save with that same name.
    ''' </summary>
    Public Sub SaveCurrentDocument()
        If m_ControlActive IsNot Nothing AndAlso IsSavingAvailable Then
            Select Case m_ActiveEditor
                Case EcDocumentTypes.EditorTypes.RichEdit
                    SaveRichedit(Filename, m_DocumentType)
                Case EcDocumentTypes.EditorTypes.PDF
                    m_ControlPDF.Save(Filename, True)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' RichEdit content is serialized in the format it was loaded with, so the attachment matches
    ''' the Filename extension. PDF sends the viewer's PDFDocument value as it stands.
    ''' </summary>
    Public Sub MailCurrentDocument()
        If m_ControlActive IsNot Nothing AndAlso IsMailingAvailable Then
            Dim data() As Byte = Nothing
            Select Case m_ActiveEditor
                Case EcDocumentTypes.EditorTypes.RichEdit
                    Using stream As New System.IO.MemoryStream
                        m_ControlRichEdit.SaveDocument(stream, docTypeToDevExpressRichFormat(m_DocumentType))
                        data = stream.ToArray
                    End Using
                    MailComponent.SendMail(Filename, data)
                Case EcDocumentTypes.EditorTypes.PDF
                    MailComponent.SendMail(Filename, m_ControlPDF.PDFDocument)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Builds the editor for documentType from data. It returns True only when an editor was
    ''' created and added to pcMain. Unknown types get an inline message label and False, and any
    ''' exception is reported in a message box and also returns False.
    ''' </summary>
    Private Function SetEditor(ByVal data() As Byte, ByVal documentType As EcDocumentTypes.DocumentTypes) As Boolean
        Dim ReturnValue As Boolean = False
        Dim ActiveEditor As EcDocumentTypes.EditorTypes = EcDocumentTypes.getEditorType(documentType)
        m_HighliteSearchText = ""
        ' ShowDocument clears everything before calling this, so these disposals matter only if
        ' the fields are still set at this point.
        If m_ControlPDF IsNot Nothing Then
            m_ControlPDF.CloseDocument()
            m_ControlPDF.PDFDocument = Nothing
            m_ControlPDF.Dispose()
            m_ControlPDF = Nothing
        End If
        If m_ControlPicturebox IsNot Nothing Then
            m_ControlPicturebox.Dispose()
            m_ControlPicturebox = Nothing
        End If
        If m_ControlRichEdit IsNot Nothing Then
            m_ControlRichEdit.Dispose()
            m_ControlRichEdit = Nothing
        End If
        If m_ControlSpreadSheet IsNot Nothing Then
            m_ControlSpreadSheet.Dispose()
            m_ControlSpreadSheet = Nothing
        End If
        If m_ControlActive IsNot Nothing Then
            m_ControlActive.Dispose()
            m_ControlActive = Nothing
        End If
        Try
            If ActiveEditor <> EcDocumentTypes.EditorTypes.Unknwon Then
                m_DocumentType = documentType
                ' A data value of Nothing makes the MemoryStream constructor throw, which the
                ' Catch below turns into a message and False.
                Using str As New System.IO.MemoryStream(data)
                    Select Case ActiveEditor
                        Case EcDocumentTypes.EditorTypes.PDF
                            m_ControlPDF = New EasyControls.PDFViewer()
                            m_ControlPDF.ZoomMode = PdfZoomMode.PageLevel
                            ' The PDF viewer receives the raw byte array rather than the stream.
                            m_ControlPDF.PDFDocument = data
                            m_ControlPDF.BorderStyle = System.Windows.Forms.BorderStyle.None
                            m_ControlPDF.ReadOnly = True
                            m_ControlPDF.AcceptsTab = False
                            m_ControlPDF.NavigationPaneVisibility = PdfNavigationPaneVisibility.Hidden
                            m_ControlPDF.NavigationPanePageVisibility = PdfNavigationPanePageVisibility.None
                            m_ControlActive = m_ControlPDF
                            CaptionImage = My.Resources.Resources.pdf_16x16
                        Case EcDocumentTypes.EditorTypes.Picturebox
                            m_ControlPicturebox = New EasyControls.PictureBox
                            ' Uses its own MemoryStream outside the Using block. Image.FromStream
                            ' needs its stream to stay open for the image's lifetime, and str is
                            ' closed at End Using.
                            m_ControlPicturebox.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(data))
                            m_ControlPicturebox.SizeMode = PictureBoxSizeMode.Zoom
                            m_ControlPicturebox.BorderStyle = System.Windows.Forms.BorderStyle.None
                            m_ControlActive = m_ControlPicturebox
                            CaptionImage = My.Resources.Resources.photo_landscape_16x16
                        Case EcDocumentTypes.EditorTypes.RichEdit
                            m_ControlRichEdit = New EasyControls.RichEditControl
                            m_ControlRichEdit.ReadOnly = m_alleenLezen
                            m_ControlRichEdit.ShowCaretInReadOnly = False
                            ' Font and view are set before LoadDocument. Plain text uses a
                            ' monospaced font at the default size in Simple view; other formats
                            ' use the default font in PrintLayout view.
                            If documentType = EcDocumentTypes.DocumentTypes.txt Then
                                m_ControlRichEdit.Appearance.Text.Font = New System.Drawing.Font("Courier New", m_DefaultFont.Size)
                                m_ControlRichEdit.ActiveViewType = RichEditViewType.Simple
                            Else
                                m_ControlRichEdit.Appearance.Text.Font = m_DefaultFont
                                m_ControlRichEdit.ActiveViewType = RichEditViewType.PrintLayout
                            End If
                            m_ControlRichEdit.LoadDocument(str, docTypeToDevExpressRichFormat(documentType))
                            If documentType = EcDocumentTypes.DocumentTypes.txt Then
                                ' After loading, plain text gets a real page layout: units
                                ' switched to millimetres, A4 paper and 15 mm margins on every
                                ' side of the first section.
                                m_ControlRichEdit.Document.Unit = DevExpress.Office.DocumentUnit.Millimeter
                                m_ControlRichEdit.Document.Sections(0).Page.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
                                m_ControlRichEdit.Document.Sections(0).Margins.Bottom = 15
                                m_ControlRichEdit.Document.Sections(0).Margins.Left = 15
                                m_ControlRichEdit.Document.Sections(0).Margins.Right = 15
                                m_ControlRichEdit.Document.Sections(0).Margins.Top = 15
                            End If
                            m_ControlRichEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                            ' Starts at 100% so the 0.1 steps of F10 and F11 count from 1.0.
                            m_ControlRichEdit.ActiveView.ZoomFactor = 1
                            m_ControlActive = m_ControlRichEdit
                            CaptionImage = My.Resources.Resources.Word_16x16
                        Case EcDocumentTypes.EditorTypes.Workbook
                            m_ControlSpreadSheet = New EasyControls.SpreadsheetControl
                            m_ControlSpreadSheet.ReadOnly = m_alleenLezen
                            m_ControlSpreadSheet.LoadDocument(str, docTypeToDevExpressSheetFormat(documentType))
                            m_ControlSpreadSheet.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
                            m_ControlSpreadSheet.ActiveView.ZoomFactor = 1.0F
                            m_ControlActive = m_ControlSpreadSheet
                            CaptionImage = My.Resources.Resources.Excel_16x16

                    End Select
                End Using
            End If
            ' m_ActiveEditor is set only when a control was actually built. A known editor type
            ' without a branch above also ends in the error label.
            If m_ControlActive IsNot Nothing Then
                m_ActiveEditor = ActiveEditor
                m_ControlActive.Dock = DockStyle.Fill
                m_ControlActive.Margin = New Padding(0)
                m_ControlActive.Padding = New Padding(0)
                pcMain.Controls.Add(m_ControlActive)
                ReturnValue = True
            Else
                m_ActiveEditor = EcDocumentTypes.EditorTypes.Unknwon
                Dim newLabel As New EasyControls.LabelControl
                newLabel.Anchor = AnchorStyles.None
                newLabel.Text = "Het opgegeven bestand kan niet worden weergegeven!"
                newLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
                newLabel.Appearance.TextOptions.HAlignment = HorzAlignment.Center
                newLabel.Appearance.TextOptions.VAlignment = VertAlignment.Center
                newLabel.Dock = DockStyle.Fill
                m_ControlActive = newLabel
                pcMain.Controls.Add(m_ControlActive)
            End If
        Catch ex As Exception
            EcMsgBox.Show("Er zijn problemen met het weergeven van het document : " & ex.Message, MsgBoxStyle.Exclamation, "", Nothing, False)
            ReturnValue = False
        End Try
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Returns Nothing unless the rich-edit control is the active control and it serialized to at
    ''' least one byte.
    ''' </summary>
    Private Function GetRichEditData() As Byte()
        Dim ReturnValue() As Byte = Nothing
        If m_ControlActive IsNot Nothing AndAlso m_ControlActive Is m_ControlRichEdit Then
            Using stream As New IO.MemoryStream
                m_ControlRichEdit.SaveDocument(stream, docTypeToDevExpressRichFormat(m_DocumentType))
                If stream IsNot Nothing AndAlso stream.Length > 0 Then
                    stream.Position = 0
                    ReturnValue = stream.ToArray
                End If
            End Using
        End If
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Lowercased enum name with a leading dot, such as docx giving ".docx" and htm3 giving
    ''' ".htm3". A value that has no enum name makes GetName return Nothing, and ToLower then
    ''' throws.
    ''' </summary>
    Public Shared Function docTypeToExtention(ByVal documenttype As EcDocumentTypes.DocumentTypes) As String
        Return "." & [Enum].GetName(GetType(EcDocumentTypes.DocumentTypes), documenttype).ToLower
    End Function
    ''' <summary>
    ''' Every HTML variant (htm, html, xhtml, htm3) loads as Html. Types without a case, such as
    ''' spreadsheet types, return Undefined.
    ''' </summary>
    Public Shared Function docTypeToDevExpressRichFormat(ByVal documenttype As EcDocumentTypes.DocumentTypes) As DevExpress.XtraRichEdit.DocumentFormat
        Dim ReturnValue As DevExpress.XtraRichEdit.DocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.Undefined
        Select Case documenttype
            Case EcDocumentTypes.DocumentTypes.doc : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Doc
            Case EcDocumentTypes.DocumentTypes.docx : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.OpenXml
            Case EcDocumentTypes.DocumentTypes.epub : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.ePub
            Case EcDocumentTypes.DocumentTypes.htm, EcDocumentTypes.DocumentTypes.html : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Html
            Case EcDocumentTypes.DocumentTypes.mht : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Mht
            Case EcDocumentTypes.DocumentTypes.odt : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.OpenDocument
            Case EcDocumentTypes.DocumentTypes.rtf : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Rtf
            Case EcDocumentTypes.DocumentTypes.txt : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.PlainText
            Case EcDocumentTypes.DocumentTypes.xhtml : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Html
            Case EcDocumentTypes.DocumentTypes.htm3 : ReturnValue = DevExpress.XtraRichEdit.DocumentFormat.Html

        End Select
        Return ReturnValue
    End Function
    ''' <summary>
    ''' The spreadsheet counterpart of the mapping above. Types without a case return Undefined.
    ''' </summary>
    Public Shared Function docTypeToDevExpressSheetFormat(ByVal documenttype As EcDocumentTypes.DocumentTypes) As DevExpress.Spreadsheet.DocumentFormat
        Dim ReturnValue As DevExpress.Spreadsheet.DocumentFormat = DevExpress.Spreadsheet.DocumentFormat.Undefined
        Select Case documenttype
            Case EcDocumentTypes.DocumentTypes.xls : ReturnValue = DevExpress.Spreadsheet.DocumentFormat.Xls
            Case EcDocumentTypes.DocumentTypes.xlsx : ReturnValue = DevExpress.Spreadsheet.DocumentFormat.OpenXml
            Case EcDocumentTypes.DocumentTypes.xlsm : ReturnValue = DevExpress.Spreadsheet.DocumentFormat.Xlsm
            Case EcDocumentTypes.DocumentTypes.csv : ReturnValue = DevExpress.Spreadsheet.DocumentFormat.Csv
        End Select
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Passes focus entry of the shown document on to the base control's Control_Enter handling.
    ''' </summary>
    Private Sub m_ControlActive_Enter(sender As Object, e As System.EventArgs) Handles m_ControlActive.Enter
        Control_Enter(sender, e)
    End Sub
    ''' <summary>
    ''' On show, F4 is relabelled "Sluiten" and focus moves into the document so keyboard input
    ''' reaches it directly.
    ''' </summary>
    Private Sub UcDocumentViewer__Shown() Handles Me._Shown
        _SetFunctietoets(FunctionButton.FunctionKeys.F4_Terug, "Sluiten", True, False, Nothing)
        If m_ControlActive IsNot Nothing Then
            m_ControlActive.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The first change event after an editor is created only marks it initialized. Later events
    ''' count as edits only when the editor is not read-only.
    ''' </summary>
    Private Sub m_ControlRichEdit_ContentChanged(sender As Object, e As EventArgs) Handles m_ControlRichEdit.ContentChanged
        If m_RicheditInitialized Then
            If m_ControlRichEdit.ReadOnly = False Then
                m_DataChanged = True
            End If
        Else
            m_DataChanged = False
            m_RicheditInitialized = True
        End If
    End Sub
    ''' <summary>
    ''' Applies only to rich text. A read-only editor sets DialogResult to Cancel without asking. An
    ''' editable one asks only if Modified is set; on Yes it raises SaveData and sets DialogResult
    ''' to OK, and on No it sets Cancel. Other editors leave DialogResult untouched.
    ''' </summary>
    Private Sub NeedsToBeSaved()
        If m_ActiveEditor = EcDocumentTypes.EditorTypes.RichEdit Then
            If m_alleenLezen Then
                DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                If m_ControlRichEdit.Modified AndAlso EcMsgBox.Show("Het document is gewijzigd._Wilt u de wijzigingen opslaan?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "", Nothing, False) = MsgBoxResult.Yes Then
                    RaiseEvent SaveData(GetRichEditData, m_id)
                    DialogResult = Windows.Forms.DialogResult.OK
                    m_DataChanged = False
                Else
                    DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the base raises close-with-result, ClearDocument gives the save prompt and disposal
    ''' before the references are dropped.
    ''' </summary>
    Private Sub UcDocumentViewer__CloseWithResult(ByRef control As UcBaseFunctionkeysDevX, ByVal closeResult As DialogResult) Handles Me._CloseWithResult
        ClearDocument()
        m_ControlActive = Nothing
        m_ControlPDF = Nothing
        m_ControlPicturebox = Nothing
        m_ControlRichEdit = Nothing
        m_ControlSpreadSheet = Nothing
        m_ActiveEditor = Nothing
    End Sub
    Private Sub gvSimpleGrid_MasterRowEmpty(sender As Object, e As MasterRowEmptyEventArgs) Handles gvSimpleGrid.MasterRowEmpty
    End Sub

#Region "File save stuff"
    ''' <summary>
    ''' Plain text uses a custom dialog and writes PlainText to the chosen path, returning that
    ''' path, or Nothing on cancel. Every other format uses the control's own Save As dialog with
    ''' this control as owner and returns defaultFileName, not a path picked in that dialog.
    ''' </summary>
    Private Function SaveRichedit(ByVal defaultFileName As String, ByVal docType As EcDocumentTypes.DocumentTypes) As String
        If docType = EcDocumentTypes.DocumentTypes.txt Then
            Dim dlg As New SaveFileDialog
            With dlg
                .AddExtension = True
                .AutoUpgradeEnabled = True
                .CheckFileExists = False
                .CheckPathExists = True
                .CreatePrompt = False
                .DefaultExt = ".txt"
                .FileName = defaultFileName
                .Filter = "TXT bestanden (*.txt)|*.txt|Alle bestanden (*.*)|*.*"
                .FilterIndex = 0
                .OverwritePrompt = True
                .Title = "TXT bestand opslaan..."
            End With
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_ControlRichEdit.SaveDocument(dlg.FileName, DevExpress.XtraRichEdit.DocumentFormat.PlainText)
                Return dlg.FileName
            Else
                Return Nothing
            End If
        Else
            m_ControlRichEdit.SaveDocumentAs(Me)
            Return defaultFileName
        End If
    End Function
#End Region
    ''' <summary>
    ''' Runs the same save prompt and disposal as a close with result.
    ''' </summary>
    Private Sub UcDocumentViewer__CloseUserControl(ByRef control As UcBaseFunctionkeysDevX) Handles Me._CloseUserControl
        ClearDocument()
        m_ControlActive = Nothing
        m_ControlPDF = Nothing
        m_ControlPicturebox = Nothing
        m_ControlRichEdit = Nothing
        m_ControlSpreadSheet = Nothing
        m_ActiveEditor = Nothing
    End Sub
    ''' <summary>
    ''' A freshly loaded document starts with no pending changes.
    ''' </summary>
    Private Sub m_ControlRichEdit_DocumentLoaded(sender As Object, e As EventArgs) Handles m_ControlRichEdit.DocumentLoaded
        m_DataChanged = False
    End Sub

    Private Sub m_ControlRichEdit_TextChanged(sender As Object, e As EventArgs) Handles m_ControlRichEdit.TextChanged

    End Sub
End Class
