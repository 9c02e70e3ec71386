''' <summary>
''' A StringWriter that reports UTF-8, so the XML declaration names utf-8.
''' </summary>
Public Class StringWriterUtf8
    Inherits IO.StringWriter

    Public Overrides ReadOnly Property Encoding As Text.Encoding
        Get
            Return Text.Encoding.UTF8
        End Get
    End Property
End Class
