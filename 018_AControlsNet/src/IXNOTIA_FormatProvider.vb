''' <summary>
''' Formats with .NET format strings, and with VB6-style @ placeholders: each @ takes the next
''' character. "@@-@@-@@" formats a licence plate by its groups (see FormatLicensePlate).
''' </summary>
Public Class IXNOTIA_FormatProvider
    Implements IFormatProvider, ICustomFormatter

    Public Function GetFormat(formatType As Type) As Object Implements IFormatProvider.GetFormat
        ' String.Format asks for an ICustomFormatter, so returning Me routes every placeholder of
        ' that call through Format below; any other requested type gets Nothing and falls back to
        ' the default formatting.
        Return If(formatType Is GetType(ICustomFormatter), Me, Nothing)
    End Function

    Public Function Format(fmt As String, arg As Object, formatProvider As IFormatProvider) As String Implements ICustomFormatter.Format
        ' Nothing and DBNull both format as an empty string, whatever the format string.
        If arg Is Nothing OrElse IsDBNull(arg) Then Return ""
        If fmt Is Nothing OrElse Not fmt.Contains("@") Then
            ' Without an @ the value uses its own formatting with the current culture; the
            ' formatProvider argument is not passed on.
            Return If(TypeOf arg Is IFormattable, DirectCast(arg, IFormattable).ToString(fmt, Globalization.CultureInfo.CurrentCulture), arg.ToString())
        End If
        Dim text As String = arg.ToString()
        If text = "" Then Return ""
        ' Only this exact mask tries the plate formatter; when it reports the text as invalid, the
        ' generic @ fill below still runs.
        If fmt = "@@-@@-@@" Then
            Dim valid As Boolean
            Dim plate As String = New A_GlobalFunctions().FormatLicensePlate(text, valid)
            If valid Then Return plate
        End If
        ' Each @ takes the next character, an @ past the end of the text becomes a space, and
        ' leftover text is appended: "@@-@@" gives "AB-1 " for "AB1" and "AB-CDE" for "ABCDE".
        Dim result As New Text.StringBuilder(), i As Integer = 0
        For Each c As Char In fmt
            If c <> "@"c Then
                result.Append(c)
            ElseIf i < text.Length Then
                result.Append(text(i)) : i += 1
            Else
                result.Append(" "c)
            End If
        Next
        Return result.Append(text.Substring(i)).ToString()
    End Function

End Class
