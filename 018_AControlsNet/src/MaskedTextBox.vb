' Stands in for MaskedTextBox.ValidateText, which Mono leaves unimplemented (NotImplementedException).
Friend Class MaskedTextBox
    Inherits System.Windows.Forms.MaskedTextBox

    ''' <summary>Text parsed into ValidatingType (with Parse(String, IFormatProvider)); Nothing when it does not parse.</summary>
    Public Shadows Function ValidateText() As Object
        If ValidatingType Is Nothing Then Return Nothing
        Dim value As Object = Nothing
        Try
            value = If(ValidatingType Is GetType(String), Text, ValidatingType.GetMethod("Parse", {GetType(String), GetType(IFormatProvider)}).Invoke(Nothing, {Text, If(FormatProvider, Globalization.CultureInfo.CurrentCulture)}))
        Catch ex As Reflection.TargetInvocationException
        End Try
        Return value
    End Function

End Class
