''' <summary>
''' Document kinds by file extension and the viewer each one opens in.
''' </summary>
Public Class EcDocumentTypes

  ''' <summary>
  ''' The lower-case member name is the file extension; Acrobat stands for .pdf.
  ''' </summary>
  Public Enum DocumentTypes
    Geen
    Acrobat
    Platte_tekst
    RTF_tekst
    doc
    docx
    epub
    htm
    htm3
    html
    mht
    odt
    rtf
    txt
    xhtml
    xls
    xlsx
    xlsm
    csv
    bmp
    gif
    jpg
    jpeg
    png
    tif
    tiff
  End Enum

  Public Enum EditorTypes
    Unknwon
    PDF
    Picturebox
    RichEdit
    Workbook
  End Enum

  ''' <summary>
  ''' Takes "pdf", ".PDF" or a member name; anything else gives Geen.
  ''' </summary>
  Public Shared Function fileExtentionToDocType(extension As String) As DocumentTypes
    Dim ext As String = If(extension, String.Empty).Trim.TrimStart("."c)
    If String.Equals(ext, "pdf", StringComparison.OrdinalIgnoreCase) Then Return DocumentTypes.Acrobat
    Dim result As DocumentTypes
    If ext <> String.Empty AndAlso Not IsNumeric(ext) AndAlso [Enum].TryParse(ext, True, result) Then Return result
    Return DocumentTypes.Geen
  End Function

  Public Shared Function getEditorType(documentType As DocumentTypes) As EditorTypes
    Select Case documentType
      Case DocumentTypes.Acrobat
        Return EditorTypes.PDF
      Case DocumentTypes.bmp, DocumentTypes.gif, DocumentTypes.jpg, DocumentTypes.jpeg, DocumentTypes.png, DocumentTypes.tif, DocumentTypes.tiff
        Return EditorTypes.Picturebox
      Case DocumentTypes.doc, DocumentTypes.docx, DocumentTypes.epub, DocumentTypes.htm, DocumentTypes.htm3, DocumentTypes.html, DocumentTypes.mht, DocumentTypes.odt, DocumentTypes.rtf, DocumentTypes.txt, DocumentTypes.xhtml
        Return EditorTypes.RichEdit
      Case DocumentTypes.xls, DocumentTypes.xlsx, DocumentTypes.xlsm, DocumentTypes.csv
        Return EditorTypes.Workbook
      Case Else
        Return EditorTypes.Unknwon
    End Select
  End Function

End Class
