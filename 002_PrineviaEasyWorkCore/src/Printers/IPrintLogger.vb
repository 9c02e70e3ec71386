Namespace Printers

    ' Where PrinterManager writes its log lines.
    Public Interface IPrintLogger
        Sub Log(message As String)
    End Interface

End Namespace
