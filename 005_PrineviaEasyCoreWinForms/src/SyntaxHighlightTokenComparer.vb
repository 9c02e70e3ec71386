' Orders syntax highlight tokens by ascending start position, by subtracting one token's start
' offset from the other's.
Imports DevExpress.XtraRichEdit.API.Native

Public Class SyntaxHighlightTokenComparer
    Implements IComparer(Of SyntaxHighlightToken)

    Public Function Compare(ByVal x As SyntaxHighlightToken, ByVal y As SyntaxHighlightToken) As Integer Implements IComparer(Of SyntaxHighlightToken).Compare
        Return x.Start - y.Start
    End Function
End Class
