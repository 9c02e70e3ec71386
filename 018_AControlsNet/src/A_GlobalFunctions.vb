''' <summary>
''' Shared helper routines for value conversion, input filtering, Dutch license-plate formatting,
''' ARGB colour strings and small lookup tables. Conversions fall back to fixed defaults instead of
''' throwing, and several of them go through CCpIntern so that commas become dots before Val parses
''' them. FormatLicensePlate first cleans and checks the input, then uses GetRangeLength to split it
''' into letter and digit runs. ARGBStringToColor reads back the text that ARGBColorToString writes,
''' and FillMonths and FillDays each build a fresh DataTable of Dutch names keyed 1 upward.
''' </summary>
Public Class A_GlobalFunctions

#Region "Functions"

    Public Function EigenCDate(pValue As Object, Optional AllowNothing As Boolean = False) As Date
        Try
            Return CDate(pValue)
        Catch ex As Exception
            If AllowNothing Then
                Return Nothing
            Else
                Return CDate("01-01-1980 00:00")
            End If
        End Try
    End Function

    Public Function EigenVal(pValue As Object) As Double
        If IsNumeric(pValue) Then
            If Not pValue Is DBNull.Value Then
                If Not IsNothing(pValue) Then
                    Dim cValue As String = CStr(pValue)
                    Dim nfi As Globalization.NumberFormatInfo = Globalization.NumberFormatInfo.CurrentInfo
                    ' The current culture's grouping separator is dropped only when its decimal
                    ' separator is present. In nl-NL, "1.234,5" becomes "1234,5", then CCpIntern
                    ' makes it "1234.5", and Val returns 1234.5. Val always reads a dot as the
                    ' decimal point.
                    If cValue.Contains(nfi.NumberDecimalSeparator) Then cValue = cValue.Replace(nfi.NumberGroupSeparator, "")
                    Return Val(CCpIntern(cValue))
                End If
            End If
        End If
        ' Non-numeric, DBNull and Nothing input all yield 0.
        Return 0
    End Function

    Public Function CCpIntern(pValue As String, Optional pFormatString As String = "") As String
        ' Without a format string, only commas are swapped for dots. Otherwise the value is
        ' formatted first, and commas in that result are swapped.
        If pFormatString = "" Then
            Return Replace(pValue, ",", ".")
        Else
            Return Format(pValue, pFormatString).Replace(",", ".")
        End If
    End Function

    Public Function KeyIsValid(pChar As Char, pChars As String) As Boolean
        ' A Nothing or empty character list allows every key. Backspace and Return are always let
        ' through, whatever the list holds.
        If pChars Is Nothing Then Return True
        Return If(pChar <> Chr(Keys.Back) And pChar <> Chr(Keys.Return) And pChars.Length > 0, pChars.IndexOf(pChar) > -1, True)
    End Function


    Public Function FormatLicensePlate(text As String, Optional ByRef isValid As Boolean = False, Optional InvalidFormatString As String = "") As String
        Dim cResult As String = ""
        Dim iLetterCount, iNumberCount, iAsc As Integer
        Dim [cChar] As Char
        Dim cText As String = ""

        isValid = True

        ' Dashes are stripped, then only A–Z and 0–9 are kept in upper case, so "ab 12-cd" becomes
        ' "AB12CD".
        text = text.Replace("-", "")
        'check ingevoerde waarde
        For Each [cChar] In text
            iAsc = Asc(UCase([cChar]))

            If Not ((iAsc < Asc("A") Or iAsc > Asc("Z")) And (iAsc < Asc("0") Or iAsc > Asc("9"))) Then
                cText += UCase([cChar])
            End If
        Next

        ' A plate needs exactly six kept characters. Otherwise the result is empty, or the raw
        ' text put through InvalidFormatString and cut to eight characters.
        If cText.Length <> 6 Then
            'de lengte van de invoer is ongeldig
            isValid = False
            If InvalidFormatString = "" Then
                Return ""
            Else
                FormatLicensePlate = Format(text, InvalidFormatString)
                If FormatLicensePlate.Length > 8 Then FormatLicensePlate = FormatLicensePlate.Substring(0, 8)
                Exit Function
            End If
        End If

        Dim index As Integer = 0
        ' Each pass takes one run of letters or digits. A run of four is split into two pairs and
        ' counted in iNumberCount. The loop ends after two such runs, at the end of the text, or
        ' on a run longer than four.
        While index < cText.Length And iNumberCount < 2 And isValid
            iLetterCount = GetRangeLength(cText, index)

            If iLetterCount = 4 Then
                'twee letters, twee cijfers (AA-11-BB of BB-11-AA)
                cResult += cText.Substring(index, 2) & "-" & cText.Substring(index + 2, 2)
                iNumberCount += 1
            ElseIf iLetterCount > 4 Then
                isValid = False
            Else
                'letters of cijfers samenvoegen
                cResult += cText.Substring(index, iLetterCount)
            End If
            index += iLetterCount

            'voeg streepje in als het niet de laatste serie is
            If iNumberCount < 2 And index < 6 Then
                cResult += "-"
            End If
        End While

        ' Only an eight-character result counts as a valid plate. "ABC123" gives "ABC-123", seven
        ' characters, so it is rejected and the dash-free input is returned instead.
        If cResult.Length <> 8 Or Not isValid Then
            isValid = False
            If InvalidFormatString = "" Then
                Return text.Replace("-", "")
            Else
                FormatLicensePlate = Format(text, InvalidFormatString)
                If FormatLicensePlate.Length > 8 Then FormatLicensePlate = FormatLicensePlate.Substring(0, 8)
            End If
        Else
            isValid = True
            FormatLicensePlate = cResult
        End If

    End Function

    ''' <summary>
    ''' Returns the length of the run that starts at Start and contains only digits or only
    ''' non-digits. A remainder of one character or none returns its own length.
    ''' </summary>
    Private Function GetRangeLength(text As String, Optional Start As Integer = 0) As Integer
        Dim i, iLenth As Integer
        Dim bIsNumeric As Boolean
        GetRangeLength = 0

        text = text.Substring(Start)
        iLenth = text.Length

        If iLenth > 1 Then
            bIsNumeric = (IsNumeric(text.Substring(0, 1)))
            GetRangeLength = 1
            i = 1
            'voeg tekens toe zolang het tekens zijn
            While i < iLenth AndAlso bIsNumeric = IsNumeric(text.Substring(i, 1))
                GetRangeLength += 1
                i += 1
            End While
        Else
            GetRangeLength = iLenth
        End If
    End Function

    Public Function StripTableName(ObjectString As String) As String
        ' Keeps the text after the last dot. A string without a dot comes back whole.
        Return ObjectString.Split(CChar(".")).Last
    End Function

    Public Sub AddStr(ByRef pString As String, pStringToAdd As String)
        pString = pString & pStringToAdd & vbNewLine
    End Sub

    ''' <summary>
    ''' A value that is not DBNull is returned unchanged.
    ''' </summary>
    Function FixDBNull(Item As Object) As Object
        If IsDBNull(Item) Then
            If TypeOf Item Is String Then
                Return ""
            ElseIf TypeOf Item Is Date Then
                Return #1/1/1980#
            Else
                Return 0
            End If
        End If

        Return Item
    End Function

    ''' <summary>
    ''' Matching ignores case, but the kept characters keep their own case. With AllowedCharacters
    ''' False, the listed characters are removed instead of kept.
    ''' </summary>
    Public Function ConverteerString(Value As String, Characters As String, Optional AllowedCharacters As Boolean = True) As String
        ConverteerString = ""
        Characters = Characters.ToUpper
        For Each c As Char In Value.ToArray
            If Characters.Contains(Char.ToUpper(c)) = AllowedCharacters Then
                ConverteerString &= c
            End If
        Next
    End Function

    Public Function ARGBStringToColor(ColorString As String) As System.Drawing.Color
        Dim color As Drawing.Color = Drawing.Color.Empty
        Dim iARGB(3) As Integer
        Dim i As Integer = 0
        ' Everything but digits and commas is dropped, so "255, 0, 128, 64" becomes
        ' "255,0,128,64". Seven characters ("0,0,0,0") up to fifteen ("255,255,255,255") are
        ' accepted.
        ColorString = ConverteerString(ColorString, ",0123456789")

        If ColorString.Length >= 7 AndAlso ColorString.Length <= 15 Then
            For Each temp As String In ColorString.Split(","c)
                'alleen 4 waarden negeren de rest
                If i >= 4 Then
                    Exit For
                Else
                    iARGB(i) = CInt(EigenVal(temp))
                    i += 1
                End If
            Next

            ' A colour is built only when at least four parts were read. Parts beyond the fourth
            ' are ignored, and empty parts count as 0 through EigenVal. Otherwise Color.Empty is
            ' returned.
            If i = 4 Then
                color = Drawing.Color.FromArgb(iARGB(0), iARGB(1), iARGB(2), iARGB(3))
            End If
        End If

        Return color
    End Function

    Public Function ARGBColorToString(Color As Drawing.Color) As String
        ' Writes alpha first, in the comma-separated layout that ARGBStringToColor parses.
        Return Color.A.ToString() & "," & Color.R.ToString & "," & Color.G.ToString & "," & Color.B.ToString
    End Function

    Public Sub GetXMLfromResource(ByRef Stream As IO.Stream, ByRef DS As DataSet)
        Dim ResourceXML As New IO.StreamReader(Stream)
        DS.ReadXml(ResourceXML.BaseStream)
        ' Closing the reader also closes the stream the caller passed in.
        ResourceXML.Close()
        ResourceXML = Nothing
    End Sub


#Region "Months"


    Public Sub FillMonths(ByRef dt As DataTable, year As Integer)
        Dim dr As DataRow
        Dim Month As Date
        ' The caller's table is replaced, not filled. Month starts at Date's default value, the
        ' first of January, and moves one month per row.
        dt = New DataTable("months")
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Description", Type.GetType("System.String"))
        dt.Columns.Add("MaxDays", Type.GetType("System.Int32"))

        For i As Integer = 1 To 12
            dr = dt.NewRow
            dr("ID") = i
            dr("Description") = Month.ToString("MMMM", New System.Globalization.CultureInfo("nl-NL"))
            ' Day counts come from the given year, so February gets 29 in a leap year.
            dr("MaxDays") = DateTime.DaysInMonth(year, Month.Month)
            dt.Rows.Add(dr)
            Month = Month.AddMonths(1)
        Next

    End Sub

    Public Sub FillDays(ByRef dt As DataTable)
        Dim dr As DataRow
        ' Day starts at Date's default value, which falls on a Monday. ID 1 is therefore maandag
        ' and ID 7 is zondag.
        Dim Day As Date
        dt = New DataTable("days")
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Description", Type.GetType("System.String"))

        For i As Integer = 1 To 7
            dr = dt.NewRow
            dr("ID") = i
            dr("Description") = Day.ToString("dddd", New System.Globalization.CultureInfo("nl-NL"))
            dt.Rows.Add(dr)
            Day = Day.AddDays(1)
        Next

    End Sub


#End Region


#End Region

End Class
