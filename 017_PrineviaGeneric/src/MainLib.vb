Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Bundles shared helper routines with no fields of their own: reading typed values out of
''' semicolon-separated "name=value" strings, turning possibly DBNull database values into typed
''' results with fallbacks, wrapping and formatting text and dates, a reversible
''' two-characters-per-character text encoding, and JSON, binary and XML serialization round trips.
''' The parameter readers all go through HaalParameter and then convert its text. The FixDBNull
''' functions all return their fallback rather than throw when a value is missing or fails to
''' convert. Encoded output must be read back by the matching partner: UrlEncrypt with UrlDecrypt,
''' Codeer with Decodeer, GetCodedJsonArray with GetObjectsFromCodedJsonArray.
''' </summary>
Public Class MainLib
    ''' <summary>
    ''' Every Encryptor built here receives this key and the IV below, so text from UrlEncrypt can
    ''' only be read back by UrlDecrypt while both constants stay unchanged.
    ''' </summary>
    Private Const privateKeyString As String = "PLACEHOLDER_24_BYTE_KEY!"
    Private Const ivString As String = "IVPLACE8"

    Public Shared Function UrlEncrypt(text As String) As String
        ' A new Encryptor is built on each call, so nothing is shared between calls.
        Dim enc As New Encryptor(privateKeyString, ivString)
        Return enc.EncryptToUrl(text)
    End Function

    Public Shared Function UrlDecrypt(urlText As String) As String
        Dim enc As New Encryptor(privateKeyString, ivString)
        Return enc.DecryptFromUrl(urlText)
    End Function

    ''' <summary>
    ''' Input is trimmed and lower-cased first, so " TRUE " yields True. Any text not listed,
    ''' including an empty string, returns defaultWaarde. tekst must not be Nothing, because Trim is
    ''' called on it directly.
    ''' </summary>
    Public Shared Function String2Boolean(tekst As String, Optional defaultWaarde As Boolean = False) As Boolean
        Dim result As Boolean = defaultWaarde
        Select Case tekst.Trim.ToLower
            Case "1"
                result = True
            Case "true"
                result = True
            Case "ja"
                result = True
            Case "aan"
                result = True
            Case "0"
                result = False
            Case "false"
                result = False
            Case "nee"
                result = False
            Case "uit"
                result = False
        End Select
        Return result
    End Function

    Public Shared Function HaalParameterBoolean(param As String, paramstring As String) As Boolean
        Return HaalParameterBoolean(param, paramstring, False)
    End Function

    ''' <summary>
    ''' When the parameter is absent, HaalParameter returns an empty string. That matches no case in
    ''' String2Boolean, so defaultWaarde is returned.
    ''' </summary>
    Public Shared Function HaalParameterBoolean(param As String, paramstring As String, defaultWaarde As Boolean) As Boolean
        Return String2Boolean(HaalParameter(param, paramstring), defaultWaarde)
    End Function

    Public Shared Function HaalParameterNumeriek(param As String, paramstring As String) As Double
        ' Val reads only the leading numeric part, always with a period as the decimal sign, so
        ' "12.5abc" gives 12.5. A missing or non-numeric value gives 0.
        Return Val(HaalParameter(param, paramstring))
    End Function

    Public Shared Function HaalParameterAsInteger(param As String, paramstring As String) As Integer
        ' CInt rounds the Val result to the nearest even integer on a tie, so "2.5" gives 2 and
        ' "3.5" gives 4.
        Return CInt(Val(HaalParameter(param, paramstring)))
    End Function

    Public Shared Function HaalParameterAsIntegerArray(param As String, paramstring As String) As Integer()
        ' Each comma-separated piece goes through Val, so "1,x,3" gives {1,0,3}. A missing
        ' parameter still splits into one empty piece and returns {0}, not an empty array.
        Dim ids As String() = HaalParameter(param, paramstring).Split(","c)
        Dim intids(ids.Length - 1) As Integer
        For i As Integer = 0 To ids.Length - 1
            intids(i) = CInt(Val(ids(i)))
        Next
        Return intids
    End Function

    Public Shared Function HaalParameter(param As String, paramstring As String) As String
        Dim result As String = String.Empty
        ' The name must sit at the start of the string or directly after a ";", with optional
        ' whitespace before the "=", and case is ignored. This means "id" does not match inside
        ' "userid=5". Regex.Escape makes characters such as "." in the name match literally.
        Dim m As RegularExpressions.Match = RegularExpressions.Regex.Match(paramstring, "(^|;)\s*" & RegularExpressions.Regex.Escape(param) & "\s*=", RegularExpressions.RegexOptions.IgnoreCase)
        ' m.Index points at the preceding ";" or leading whitespace, not at the name itself. That
        ' is why the "=" is searched for again below instead of using the match position directly.
        Dim index As Integer = If(m.Success, m.Index, -1)  'Parameter positie
        If index >= 0 Then 'Parameter gevonden?
            result = paramstring.Substring(index)
            index = result.IndexOf("=")  'Positie waarde van parameter
            If index >= 0 Then 'waarde gevonden?
                ' The value runs from just after the "=" up to the next ";" or the end, and it is
                ' not trimmed. For example, "a=1; Id = 7;b=2" with param "id" gives " 7".
                result = result.Substring(index + 1)
                index = result.IndexOf(";")   'Einde van parameter waarde
                If index >= 0 Then result = result.Substring(0, index)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Only the first character of lineBreak is used for splitting, so with vbCrLf each following
    ''' line keeps a leading line feed. Lines no longer than maxTekens pass through unchanged.
    ''' Longer lines are packed word by word, and words that do not fit are cut into pieces of
    ''' maxTekens characters. A null or empty tekst returns an empty list.
    ''' </summary>
    Public Shared Function VerdeelTekst(tekst As String, maxTekens As Integer, lineBreak As String) As List(Of String)
        Dim result As New List(Of String)

        If Not String.IsNullOrEmpty(tekst) Then
            Dim lines As String() = tekst.Split(CChar(lineBreak))

            For Each line As String In lines
                If line.Length <= maxTekens Then
                    result.Add(line)
                Else
                    Dim nextline As String = line
                    Dim newLine As New StringBuilder

                    ' Each pass takes one word plus its trailing space into newLine, or emits a
                    ' hard chunk when no space occurs before maxTekens. Trace with "aaa bbb ccc"
                    ' and maxTekens 7: newLine collects "aaa " and then "bbb ". No space remains
                    ' in "ccc", so "aaa " + "bbb " (8 characters) and then "ccc" are emitted.
                    While nextline.Length + newLine.Length > maxTekens
                        Dim breakInd As Integer = nextline.IndexOf(" ")
                        If breakInd >= 0 AndAlso breakInd < maxTekens Then
                            ' The overflow check counts the word without its trailing space, so an
                            ' emitted line can be one character longer than maxTekens, as in the
                            ' trace above.
                            If newLine.Length + breakInd > maxTekens Then
                                result.Add(newLine.ToString)
                                newLine = New StringBuilder
                            End If
                            newLine.Append(nextline.Substring(0, breakInd + 1))
                            nextline = nextline.Substring(breakInd + 1)
                        Else
                            If newLine.Length > 0 Then
                                result.Add(newLine.ToString)
                                newLine = New StringBuilder
                            End If

                            If nextline.Length > maxTekens Then
                                result.Add(nextline.Substring(0, maxTekens))
                                ' When the space sits exactly at position maxTekens, it is
                                ' skipped, so the next chunk does not begin with a space. With
                                ' maxTekens 5, "abcde fgh" gives "abcde" and then "fgh".
                                nextline = nextline.Substring(If(breakInd = maxTekens, maxTekens + 1, maxTekens))
                            Else
                                result.Add(nextline)
                                nextline = String.Empty
                            End If
                        End If
                    End While
                    ' Once the rest fits, the collected words and the remaining tail are added as
                    ' two separate entries.
                    If newLine.Length > 0 Then
                        result.Add(newLine.ToString)
                    End If
                    If nextline.Length > 0 Then
                        result.Add(nextline)
                    End If
                End If
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' log is a composite format string filled from args. The SmtpClient is created with no
    ''' settings, so the host comes from the application's mail configuration. Any send failure is
    ''' caught and ignored, so callers never see an error.
    ''' </summary>
    Public Shared Sub MailLog(toAddress As String, log As String, ParamArray args() As Object)
        Dim message As New MailMessage()
        Dim smtpServer As New SmtpClient()

        message.From = New MailAddress("debug@mailhost.example")
        message.To.Add(New MailAddress(toAddress))

        message.IsBodyHtml = False
        ' "hh" is the 12-hour clock, so the subject does not show whether the time is morning or
        ' afternoon.
        message.Subject = String.Format("DebugLog {0:hh:mm:ss}", Now)
        message.Body = String.Format(log, args)

        Try
            smtpServer.Send(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' dt.Date is compared with days counted from the current time at the moment of the call, and
    ''' the first matching case wins. For example, tomorrow at 14:05 with
    ''' extraTekstTussenDatumEnTijd "om " gives "Morgen om 14:05 uur". Other dates use "dd-MM-yyyy
    ''' HH:mm".
    ''' </summary>
    Public Shared Function GetHumanDateTime(dt As Date, extraTekstTussenDatumEnTijd As String, maxDateTekst As String) As String
        Dim result As String = String.Format("{0:dd-MM-yyyy HH:mm}", dt)
        Select Case dt.Date
            Case Now.Date
                result = String.Format("Vandaag {0}{1:HH:mm} uur", extraTekstTussenDatumEnTijd, dt)
            Case Now.AddDays(1).Date
                result = String.Format("Morgen {0}{1:HH:mm} uur", extraTekstTussenDatumEnTijd, dt)
            Case Now.AddDays(2).Date
                result = String.Format("Overmorgen {0}{1:HH:mm} uur", extraTekstTussenDatumEnTijd, dt)
            Case Now.AddDays(-1).Date
                result = String.Format("Gisteren {0}{1:HH:mm} uur", extraTekstTussenDatumEnTijd, dt)
            Case Now.AddDays(-2).Date
                result = String.Format("Eergisteren {0}{1:HH:mm} uur", extraTekstTussenDatumEnTijd, dt)
            ' Only a dt on the very last day Date can hold is greater than MaxValue minus one day,
            ' so maxDateTekst marks that sentinel value.
            Case Is > Date.MaxValue.AddDays(-1)
                result = maxDateTekst
        End Select
        Return result
    End Function

    Public Shared Function FixDBNullInt(value As Object, Optional defaultValue As Integer = 0) As Integer
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            ' An empty string is returned as the default directly. Other unconvertible text falls
            ' to the catch. CInt rounds "2.5" to 2.
            If TypeOf (value) Is String AndAlso CStr(value) = "" Then Return defaultValue

            Try
                Return CInt(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullShort(value As Object, Optional defaultValue As Short = 0) As Short
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                ' Values outside the Short range, such as 40000, overflow and return defaultValue.
                Return CShort(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullLong(value As Object, Optional defaultValue As Long = 0) As Long
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CLng(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function


    Public Shared Function FixDBNullDouble(value As Object, Optional defaultValue As Double = 0) As Double
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CDbl(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullDecimal(value As Object, Optional defaultValue As Decimal = 0) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CDec(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullBool(value As Object, Optional defaultValue As Boolean = False) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CBool(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullGUID(value As Object) As Guid
        ' Only DBNull is checked explicitly. Any value that is not a boxed Guid, including a Guid
        ' written as a string, fails DirectCast and gives Guid.Empty.
        If IsDBNull(value) Then
            Return Guid.Empty
        Else
            Try
                Return DirectCast(value, Guid)
            Catch ex As Exception
                Return Guid.Empty
            End Try
        End If
    End Function

    ''' <summary>
    ''' A document is always returned. It stays empty for Nothing, DBNull, types other than SqlXml
    ''' or String, and XML that fails to parse, because parse errors are caught and ignored.
    ''' </summary>
    Public Shared Function FixDBNullXML(value As Object) As XmlDocument
        Dim result As New XmlDocument
        If Not IsDBNull(value) AndAlso Not value Is Nothing Then
            If TypeOf (value) Is Data.SqlTypes.SqlXml Then
                Try
                    Dim r As XmlReader = DirectCast(value, Data.SqlTypes.SqlXml).CreateReader()
                    ' Read moves the reader to the first node, and ReadOuterXml then returns that
                    ' node's full markup.
                    r.Read()
                    result.LoadXml(r.ReadOuterXml)
                Catch ex As Exception
                End Try
            ElseIf TypeOf (value) Is String Then
                If Not String.IsNullOrEmpty(value) Then
                    Try
                        result.LoadXml(value)
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
        Return result
    End Function

    Public Shared Function FixDBNullString(value As Object, Optional defaultValue As String = "") As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CStr(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    ''' <summary>
    ''' An omitted default, or an explicit Date.MinValue, is replaced by the current date and time
    ''' of the call. A caller therefore cannot get Date.MinValue back as the fallback.
    ''' </summary>
    Public Shared Function FixDBNullDateTime(value As Object, Optional defaultValue As Date = Nothing) As Date
        If defaultValue = Nothing Then defaultValue = Now
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CDate(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    Public Shared Function FixDBNullDate(value As Object, Optional defaultValue As Date = Nothing) As Date
        ' Same as FixDBNullDateTime, but the replacement fallback is today at midnight.
        If defaultValue = Nothing Then defaultValue = Now.Date
        If value Is Nothing OrElse IsDBNull(value) Then
            Return defaultValue
        Else
            Try
                Return CDate(value)
            Catch ex As Exception
                Return defaultValue
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns True for Nothing, DBNull, numeric zero of any type IsNumericType accepts (compared
    ''' as Double), and an empty string. A string of spaces and any other type return False. Any
    ''' exception during the checks also counts as True.
    ''' </summary>
    Public Shared Function IsNullOrEmptyOrZero(value As Object) As Boolean
        Dim result As Boolean = False
        Try
            If value Is Nothing OrElse IsDBNull(value) Then
                result = True
            Else
                If IsNumericType(value.GetType) Then
                    If CDbl(value) = 0 Then result = True
                ElseIf TypeOf value Is String Then
                    If String.IsNullOrEmpty(value) Then result = True
                End If
            End If
        Catch ex As Exception
            result = True
        End Try
        Return result
    End Function

    Public Shared Function IsNumericType(ByVal type As Type) As Boolean
        If type Is Nothing Then
            Return False
        End If
        ' GetTypeCode of an enum type gives the code of its underlying integer type, so enum types
        ' count as numeric here.
        Select Case System.Type.GetTypeCode(type)
            Case TypeCode.Byte, TypeCode.Decimal, TypeCode.Double, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.SByte, TypeCode.Single, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64
                Return True
            Case TypeCode.Object
                ' Nullable(Of T) is checked by recursing on T. A boxed nullable value already
                ' reports its underlying type, so this branch only applies when a Type is passed
                ' in directly.
                If (type.IsGenericType AndAlso type.GetGenericTypeDefinition() Is GetType(Nullable(Of ))) Then
                    Return IsNumericType(System.Nullable.GetUnderlyingType(type))
                End If
                Return False
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Each character is looked up through Asc, which uses the system ANSI code page, and the
    ''' listed codes are replaced. Code 234 expands to three characters, so the output can be longer
    ''' than the input. Unlisted characters are copied unchanged.
    ''' </summary>
    Public Shared Function VervangVreemdeTekens(tekst As String) As String
        Dim newTekst As String = ""
        Dim i As Integer
        Dim len_tekst As Integer
        len_tekst = Len(tekst)
        For i = 1 To len_tekst
            Select Case Asc(Mid(tekst, i, 1))
                Case 130 'e-aigu
                    newTekst = newTekst & Chr(233)
                Case 137 'e-umlaut
                    newTekst = newTekst & Chr(235)
                Case 139 'i-umlaut
                    newTekst = newTekst & Chr(239)
                Case 162 'o-aigu
                    newTekst = newTekst & Chr(243)
                Case 234 'Omega
                    newTekst = newTekst & "Ohm"
                Case 241 '+-teken
                    newTekst = newTekst & Chr(177)
                Case 248 '°-teken
                    newTekst = newTekst & Chr(186)
                Case Else
                    newTekst = newTekst & Mid(tekst, i, 1)
            End Select
        Next
        Return newTekst
    End Function

    Public Shared Function Codeer(Tekst As String) As String
        ' Decodeer uses the same fixed key, so only text from this function can be decoded by it.
        Return CodeerMetSleutel(Tekst, "PLACEHOLDER_KEY")
    End Function

    ''' <summary>
    ''' Special characters are first normalised by VervangVreemdeTekens. Each character code is then
    ''' added to a key character code modulo 256, and the sum is split into two letters: the high 4
    ''' bits plus 70 and the low 4 bits plus 73. The output is twice as long and uses only "F".."U"
    ''' and "I".."X". A Nothing or empty Tekst gives "", and an empty key fails the Mod.
    ''' </summary>
    Public Shared Function CodeerMetSleutel(Tekst As String, sleutel As String) As String
        Dim nieuwe_tekst As String
        Dim getransformeerde_tekst As String
        Dim ascii_nieuwe_tekst As Integer
        Dim i As Integer
        Dim taalbasis As Integer
        'taalbasis = aantal taaltekens
        taalbasis = 256
        'Vervang vreemde tekens
        nieuwe_tekst = VervangVreemdeTekens(Tekst)
        getransformeerde_tekst = ""
        'Bouw getransformeerde tekst
        If nieuwe_tekst > "" Then
            For i = 1 To Len(nieuwe_tekst)
                ' The key position is i Mod Len + 1, so the first text character uses the key's
                ' second character and the positions wrap. Example: codes 65 and 66 sum to 131.
                ' 131 \ 16 = 8 gives Chr(78) "N", and 131 Mod 16 = 3 gives Chr(76) "L".
                ascii_nieuwe_tekst = (Asc(Mid(nieuwe_tekst, i, 1)) + Asc(Mid(sleutel, i Mod Len(sleutel) + 1, 1))) Mod taalbasis
                getransformeerde_tekst = getransformeerde_tekst & Chr((ascii_nieuwe_tekst \ 16) + 70) & Chr((ascii_nieuwe_tekst Mod 16) + 73)
            Next i
        End If
        CodeerMetSleutel = getransformeerde_tekst
    End Function

    Public Shared Function Decodeer(Tekst As String) As String
        Return DecodeerMetSleutel(Tekst, "PLACEHOLDER_KEY")
    End Function

    Public Shared Function DecodeerMetSleutel(input As String, sleutel As String) As String
        Dim rest_tekst As String
        Dim Tekst As String
        Dim a_karakter As Integer
        Dim i As Integer
        Dim taalbasis As Integer
        'taal basis = aantal taaltekens
        Tekst = input

        ' A dangling last character cannot form a pair, so it is dropped before decoding.
        If Tekst.Length Mod 2 = 1 Then
            Tekst = Left(Tekst, Tekst.Length() - 1)
        End If

        taalbasis = 256
        rest_tekst = ""
        'Bouw nieuwe tekst
        If Tekst > "" Then
            For i = 1 To Len(Tekst) Step 2
                a_karakter = ((Asc(Mid(Tekst, i, 1)) - 70) * 16) + Asc(Mid(Tekst, i + 1, 1)) - 73
                ' Pair number i \ 2 uses the same key position the encoder used for that
                ' character. VB's Mod keeps the sign and Abs follows it, so a character comes back
                ' exactly only when its code plus the key code stayed below 256. For example, 200
                ' with key 100 encodes as 44 and decodes as 56.
                rest_tekst = rest_tekst & Chr(Math.Abs((a_karakter - Asc(Mid(sleutel, ((i \ 2) + 1) Mod Len(sleutel) + 1, 1))) Mod taalbasis))
            Next i
        End If

        DecodeerMetSleutel = rest_tekst
    End Function

    ''' <summary>
    ''' Each byte becomes two lowercase hex digits, so {10, 255} gives "0aff".
    ''' </summary>
    Public Shared Function GetHexString(bytes As Byte()) As String
        Dim sb As New StringBuilder()
        For i As Integer = 0 To bytes.Length - 1
            sb.Append(bytes(i).ToString("x2"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The object is written to JSON and read back as T, which maps properties by name onto a
    ''' different type. Nothing returns Nothing. Serializer exceptions are not caught here, unlike
    ''' in SerializeJSON.
    ''' </summary>
    Public Shared Function ConvertToFrom(Of T)(o As Object) As T
        If o Is Nothing Then Return Nothing
        Dim serializer As New JavaScriptSerializer

        Return serializer.Deserialize(Of T)(serializer.Serialize(o))

    End Function

    ''' <summary>
    ''' Any serializer failure, for example a circular reference, returns Nothing instead of
    ''' throwing.
    ''' </summary>
    Public Shared Function SerializeJSON(o As Object) As String
        Dim serializer As New JavaScriptSerializer
        Try
            Return serializer.Serialize(o)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The arguments are written as one JSON array and then encoded with Codeer.
    ''' GetObjectsFromCodedJsonArray reverses both steps, but the elements come back as whatever
    ''' types the JSON deserializer picks, not their original types.
    ''' </summary>
    Public Shared Function GetCodedJsonArray(ParamArray args() As Object) As String
        Return Codeer(SerializeJSON(args))
    End Function

    Public Shared Function GetObjectsFromCodedJsonArray(codedJson As String) As Object()
        Return DeserializeJSON(Of Object())(Decodeer(codedJson))
    End Function

    ''' <summary>
    ''' Invalid JSON or a type mismatch returns the default of T, for example 0 when T is Integer.
    ''' </summary>
    Public Shared Function DeserializeJSON(Of T)(json As String) As T
        Dim serializer As New JavaScriptSerializer
        Try
            Return serializer.Deserialize(Of T)(json)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' BinaryFormatter needs the object graph to be serializable. Any failure returns Nothing
    ''' instead of partial bytes.
    ''' </summary>
    Public Shared Function SerializeByteArray(o As Object) As Byte()
        If o Is Nothing Then Return Nothing
        Dim bf As New BinaryFormatter
        Dim ms As New MemoryStream()
        Try
            bf.Serialize(ms, o)
        Catch ex As Exception
            Return Nothing
        End Try
        Return ms.ToArray()
    End Function

    ''' <summary>
    ''' This overload is chosen for Object() arguments and stores the whole array as one graph.
    ''' </summary>
    Public Shared Function SerializeByteArray(o() As Object) As Byte()
        If o Is Nothing Then Return Nothing
        Dim bf As New BinaryFormatter
        Dim ms As New MemoryStream()
        Try
            bf.Serialize(ms, o)
        Catch ex As Exception
            Return Nothing
        End Try
        Return ms.ToArray()
    End Function


    Public Shared Function DeserializeByteArray(Of T)(bytes() As Byte) As T
        Dim ms As New MemoryStream()
        Dim bf As New BinaryFormatter
        ' Rewinding after the write is required, because otherwise Deserialize would start reading
        ' at the end of the stream. bytes must not be Nothing, since its Length is read before the
        ' Try.
        ms.Write(bytes, 0, bytes.Length)
        ms.Seek(0, SeekOrigin.Begin)
        Try
            ' The late-bound conversion to T also happens inside the Try, so a result of the wrong
            ' type returns Nothing as well.
            Return bf.Deserialize(ms)
        Catch ex As Exception

        End Try

        Return Nothing
    End Function

    Public Shared Function SerializeXML(o As Object) As String
        ' XmlSerializer uses the runtime type of o, so o must not be Nothing. A StringWriter
        ' reports UTF-16, so the XML declaration names that encoding. Errors are not caught.
        Using sww As StringWriter = New StringWriter()
            Dim xmlSerializer = New XmlSerializer(o.GetType())
            xmlSerializer.Serialize(sww, o)
            Return sww.ToString()
        End Using
    End Function

    Public Shared Function SerializeXMLtoDocument(o As Object) As XmlDocument
        Dim result As New XmlDocument
        Dim strXML As String = SerializeXML(o)

        If Not String.IsNullOrEmpty(strXML) Then
            result.LoadXml(strXML)
        End If

        Return result
    End Function

    ''' <summary>
    ''' A null or empty xml returns the default of T. On failure, exMessage receives the exception
    ''' message followed by its inner exception, because XmlSerializer puts the specific cause
    ''' there.
    ''' </summary>
    Public Shared Function DeserializeXML(Of T)(xml As String, Optional ByRef exMessage As String = "") As T
        If String.IsNullOrEmpty(xml) Then Return Nothing
        Using sww As StringReader = New StringReader(xml)
            Try
                Dim xmlSerializer = New XmlSerializer(GetType(T))
                Return xmlSerializer.Deserialize(sww)
            Catch ex As Exception
                exMessage = String.Format("{0}: {1}", ex.Message, ex.InnerException)
            End Try
            Return Nothing
        End Using
    End Function

    Public Shared Function DeserializeXML(Of T)(xml As XmlDocument, Optional ByRef exMessage As String = "") As T
        If xml Is Nothing Then Return Nothing
        ' Goes through OuterXml, so the same rules and error reporting apply as for the string
        ' overload.
        Return DeserializeXML(Of T)(xml.OuterXml, exMessage)
    End Function

    ''' <summary>
    ''' Makes a deep copy through BinaryFormatter, using a Clone streaming context. Serialization
    ''' errors propagate to the caller. Only deserialization or cast errors are traced, and in that
    ''' case Nothing is returned.
    ''' </summary>
    Public Shared Function Clone(Of T)(o As T) As T
        Using ms As New MemoryStream()
            Dim bf As New BinaryFormatter(Nothing, New StreamingContext(StreamingContextStates.Clone))
            bf.Serialize(ms, o)
            ms.Seek(0, SeekOrigin.Begin)
            Try
                Return DirectCast(bf.Deserialize(ms), T)
            Catch ex As Exception
                Trace.TraceError(ex.Message)
            End Try
            Return Nothing
        End Using
    End Function

    Public Shared Function GetWeekNumber([date] As Date, Optional culture As String = "NL-nl") As Integer
        Dim ci As System.Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture(culture)
        ' The week rule and first day of the week come from the given culture, so the same date
        ' can get different week numbers in different cultures.
        Return ci.Calendar.GetWeekOfYear([date], ci.DateTimeFormat.CalendarWeekRule, ci.DateTimeFormat.FirstDayOfWeek)
    End Function

    Public Shared Function IsLastDayOfMonth([date] As Date, Optional culture As String = "NL-nl") As Boolean
        Dim ci As System.Globalization.Calendar = Globalization.CultureInfo.CreateSpecificCulture(culture).Calendar
        ' Compares the day with the number of days in the date's month, so for example the 29th of
        ' February in a leap year returns True.
        Return ci.GetDayOfMonth([date]) = ci.GetDaysInMonth([date].Year, [date].Month)
    End Function
    Public Shared Function GetDayNameByCulture([date] As Date, Optional culture As String = "NL-nl") As String
        Return [date].ToString("dddd", New Globalization.CultureInfo(culture))
    End Function

    Public Shared Function GetMonthNameByCulture([date] As Date, Optional culture As String = "NL-nl", Optional shortName As Boolean = False) As String
        If shortName Then
            Return [date].ToString("MMM", New Globalization.CultureInfo(culture))
        Else
            Return [date].ToString("MMMM", New Globalization.CultureInfo(culture))
        End If
    End Function

    ''' <summary>
    ''' DayOfWeek counts Sunday as 0, so Sunday goes back 6 days. Other days go back dayIndex - 1,
    ''' so Wednesday (3) goes back 2. The time of day is kept.
    ''' </summary>
    Public Shared Function GetMondayOfWeek([date] As Date) As Date
        Dim dayIndex As Integer = CInt([date].DayOfWeek)

        If dayIndex = DayOfWeek.Sunday Then Return [date].AddDays(-6)

        Return [date].AddDays(-(dayIndex - 1))
    End Function

    ''' <summary>
    ''' Nothing and DBNull give "". A format containing "@" right-aligns value.ToString in a field
    ''' as wide as the number of "@" characters, so "@@@@@" with "ab" gives "   ab". The special
    ''' pattern "@@-@@-@@" is handed to Kenteken.Format instead.
    ''' </summary>
    Public Shared Function StrFormat(value As Object, format As String, Optional culture As String = "EN-us") As String
        Dim result As String = ""
        If Not value Is Nothing AndAlso value IsNot DBNull.Value Then
            Dim ci As System.Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture(culture)
            If Not String.IsNullOrEmpty(format) Then
                If format = "@@-@@-@@" Then
                    result = Kenteken.Format(value.ToString())
                ElseIf format.IndexOf("@") >= 0 Then
                    result = String.Format(ci, "{0," & format.Count(Function(c) c = "@"c).ToString & "}", value.ToString())
                Else
                    ' Every "m" becomes "M" (month), and "MM" next to a colon is turned back into
                    ' minutes. For example, "dd-mm-YYYY HH:mm" becomes "dd-MM-yyyy HH:mm".
                    format = format.Replace("D", "d").Replace("Y", "y").Replace("S", "s").Replace("m", "M").Replace(":MM", ":mm").Replace("MM:", "mm:")
                    result = String.Format(ci, "{0:" & format & "}", value)
                End If
            Else
                result = value.ToString
            End If
        End If

        Return result
    End Function

    Public Shared Sub AddStr(ByRef pString As String, pStringToAdd As String)
        ' String.Format treats a Nothing pString as empty, so the first call starts a fresh text.
        ' Each added piece ends with CRLF.
        pString = String.Format("{0}{1}{2}", pString, pStringToAdd, vbCrLf)
    End Sub

    ''' <summary>
    ''' Null or blank addText leaves text unchanged. prefix is only inserted when text already has
    ''' content, while suffix is always added. For example, text "a", prefix ", ", addText "b" gives
    ''' "a, b".
    ''' </summary>
    Public Shared Sub AddSmartString(prefix As String, addText As String, suffix As String, ByRef text As String)
        If Not String.IsNullOrEmpty(addText) AndAlso addText.Trim <> "" Then
            If Not String.IsNullOrEmpty(text) Then text = text & prefix
            text = text & addText & suffix
        End If
    End Sub

    ''' <summary>
    ''' tekst must not be Nothing and length must not be negative, otherwise Substring or Length
    ''' throws.
    ''' </summary>
    Public Shared Function MaxLength(tekst As String, length As Integer) As String
        If tekst.Length > length Then Return tekst.Substring(0, length)
        Return tekst
    End Function

    Public Shared Function GetCommandAndParamFromString(data As String) As CommandAndValue
        ' The split happens at the first colon, so "set:a:b" gives command "SET" and parameter
        ' "a:b". Without a colon, the command keeps its original casing.
        Dim idx As Integer = data.IndexOf(":")
        If idx = -1 Then
            Return New CommandAndValue With {.Command = data, .Parameter = String.Empty}
        Else
            Dim command As String = data.Substring(0, idx).ToUpper()
            Dim param As String = data.Substring(idx + 1)
            Return New CommandAndValue With {.Command = command, .Parameter = param}
        End If
    End Function

    Public Shared Function FirstLetterToUpper(val As String) As String
        If String.IsNullOrEmpty(val) Then
            Return val
        End If

        Dim array() As Char = val.ToCharArray()
        ' Only the first character is changed, using the current culture's casing rules. The rest
        ' is left as it was.
        array(0) = Char.ToUpper(array(0))
        Return New String(array)
    End Function

    Public Shared Sub DebugStr(text As String)
    End Sub

End Class
