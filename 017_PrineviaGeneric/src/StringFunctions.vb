Option Explicit On
Option Strict On


''' <summary>
''' Module met string functies
''' </summary>
Public Class StringFunctions

    ''' <summary>
    ''' Verwijder whitespace uit string
    ''' </summary>
    Public Shared Function RemoveWhiteSpace(ByVal input As String) As String
        ' Input must not be Nothing; calling ToCharArray on it throws.
        Return New String(input.ToCharArray().
          Where(Function(s) Not Char.IsWhiteSpace(s)).
          ToArray())
    End Function

    ''' <summary>
    ''' Splits een huisnummer met appendix in 2 velden
    ''' </summary>
    ''' <remarks>
    ''' Voorbeeld:
    ''' 9a -&gt; 9, "a"
    ''' 9 -&gt; 9, ""
    ''' </remarks>
    Public Shared Function SplitHuisnummerAppendix(input As String) As Tuple(Of Integer, String)
        ' Nothing, empty or blank input yields (0, "").
        If (String.IsNullOrWhiteSpace(input)) Then
            input = "0"
        End If
        input = input.Trim()

        Dim huisNummer As String = ""
        Dim pos As Integer = 0
        For Each ch As Char In input
            ' Only the leading run of numeric characters becomes the number, e.g. "123 bis"
            ' gives (123, "bis").
            If Not IsNumeric(ch) Then
                Exit For
            Else
                huisNummer &= ch
                pos += 1
            End If
        Next
        ' Input that does not start with a digit leaves huisNummer empty, and CInt on an empty
        ' string throws.
        Return New Tuple(Of Integer, String)(CInt(huisNummer), input.Substring(pos).Trim())
    End Function

    ''' <summary>
    ''' Beperk de lengte van de string.
    ''' </summary>
    Public Shared Function Truncate(ByVal input As String, length As Integer) As String
        ' Nothing and strings no longer than length come back unchanged. A longer string is
        ' cut to exactly length characters.
        If Not String.IsNullOrEmpty(input) AndAlso input.Length > length Then
            Return input.Substring(0, length)
        End If
        Return input
    End Function
End Class
