' Declares a contract for loading a document identified by three integers, setting a background,
' exporting it to PDF as a file path or a stream, and closing it.
Imports System.IO

Public Interface IDocumentExporter
    Sub LoadDocument(ByVal filiaalnr As Integer, ByVal soort As Integer, ByVal documentnr As Integer)
    Sub SetBackground()
    Sub ExportToPdf(ByVal filePath As String)
    Sub ExportToPdf(ByVal stream As Stream)
    Sub CloseDocument()

End Interface
