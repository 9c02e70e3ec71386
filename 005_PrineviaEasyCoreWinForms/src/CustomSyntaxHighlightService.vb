Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Services

''' <summary>
''' Marks every occurrence of the given words with the given back colour.
''' </summary>
Public Class CustomSyntaxHighlightService
    Implements ISyntaxHighlightService

    ''' <summary>
    ''' Used by Execute for every search; the same instance is searched and highlighted.
    ''' </summary>
    Private ReadOnly m_document As Document
    Private ReadOnly m_words As List(Of String)
    Private ReadOnly m_color As Color

    ''' <summary>
    ''' The list is kept by reference, so words added to it later are searched on the next Execute.
    ''' </summary>
    Public Sub New(document As Document, words As List(Of String), color As Color)
        m_document = document
        m_words = words
        m_color = color
    End Sub

    Public Sub Execute() Implements ISyntaxHighlightService.Execute
        Dim tokens As New List(Of SyntaxHighlightToken)
        Dim props As New SyntaxHighlightProperties With {.BackColor = m_color}
        ' Null and empty words are skipped, and overlapping matches of different words each add a
        ' token.
        For Each word In m_words.Where(Function(w) Not String.IsNullOrEmpty(w))
            For Each range In m_document.FindAll(word, SearchOptions.None)
                tokens.Add(New SyntaxHighlightToken(range.Start.ToInt, range.Length, props))
            Next
        Next
        ' Tokens are gathered word by word, not by position, so they are sorted before being
        ' applied.
        tokens.Sort(New SyntaxHighlightTokenComparer)
        m_document.ApplySyntaxHighlight(tokens)
    End Sub

    ''' <summary>
    ''' Does the same full search as Execute.
    ''' </summary>
    Public Sub ForceExecute() Implements ISyntaxHighlightService.ForceExecute
        Execute()
    End Sub
End Class
