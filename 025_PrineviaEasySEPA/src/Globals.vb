' Shared helpers for SEPA data: checking IBANs and creditor identifiers with the mod-97 rule,
' looking up a BIC from the bank code inside a Dutch IBAN, extracting an older account number from
' an 18-character IBAN, and cutting strings to a maximum length. Every function is Shared and
' keeps no state between calls, so they can be called in any order. OldNumberFromIBAN calls
' IBANCheck before it slices the number. Both check functions accept blank input as valid and turn
' any exception into a False result.
Imports System.Text


Public Class Globals
    ' offset for offical id for direct debits
    Public Shared ReadOnly Property BatchPrefix As String = "ATLET"


    ''' <summary>
    ''' correct string length in case of maximal length usage
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="maxLength"></param>
    ''' <returns>string in max possible length</returns>
    Public Shared Function FixMaxLength(str As String, maxLength As Integer) As String
        ' Strings shorter than maxLength come back unchanged, and longer ones are cut, e.g.
        ' ("ABCDEF", 4) gives "ABCD". A string of exactly maxLength takes the Substring branch and
        ' returns the same text. A negative maxLength makes Substring throw.
        Return If(str.Length < maxLength, str, str.Substring(0, maxLength))
    End Function

    'control IBAN-number correctness
    Public Shared Function IBANCheck(ByVal ibanNummer As String) As Boolean
        Dim IBANcorrect As Boolean = False

        ' Blank or whitespace-only input counts as correct, so an empty field passes validation.
        If ibanNummer.Trim() = "" Then
            Return True
        End If

        ' Any exception inside the block, such as Substring on input shorter than four characters
        ' or a failed Integer.Parse, leaves IBANcorrect at False.
        Try
            'basic settings
            ibanNummer = ibanNummer.Replace(" ", "").ToUpper()
            ' The first four characters (country code and check digits) are moved to the end, as
            ' the mod-97 check requires, e.g. "NL91ABNA..." becomes "ABNA...NL91".
            Dim deel1 As String = ibanNummer.Substring(4)
            Dim deel2 As String = ibanNummer.Substring(0, 4)
            Dim total As String = deel1 & deel2

            ' Every non-digit is replaced by its character code minus 55, so A becomes 10 and Z
            ' becomes 35, and "NL" turns into "2321". Upper-casing above keeps letters inside this
            ' range.
            total = System.Text.RegularExpressions.Regex.Replace(total, "\D", Function(x As System.Text.RegularExpressions.Match) (Asc(x.Value) - 55).ToString)

            Dim tempTotalCount As Integer = 0

            ' The number is far too long for an Integer, so the remainder is computed in 7-digit
            ' pieces. The previous remainder (at most 96, two digits) is placed in front of each
            ' piece, so each parse stays within 9 digits.
            While total.Length >= 7

                tempTotalCount = Integer.Parse(tempTotalCount.ToString & total.Substring(0, 7)) Mod 97

                total = total.Substring(7)

            End While

            ' Whatever is left after the loop (0 to 6 digits) is folded in the same way. If
            ' nothing is left, this simply re-parses the current remainder.
            tempTotalCount = Integer.Parse(tempTotalCount.ToString & total) Mod 97
            ' A valid IBAN leaves a final remainder of exactly 1.
            IBANcorrect = tempTotalCount = 1

        Catch ex As Exception
        End Try
        Return IBANcorrect
    End Function


    'control CID-number correctness
    Public Shared Function CIDCheck(ByVal cidNummer As String) As Boolean
        Dim CIDcorrect As Boolean = False
        Dim totalAlldigits As String = ""

        ' As in IBANCheck, blank input is reported as valid.
        If cidNummer.Trim() = "" Then
            Return True
        End If

        Dim totalCount, i As Integer

        Try
            'basic settings
            cidNummer = cidNummer.Replace(" ", "").ToUpper()
            totalCount = Len(cidNummer)

            ' Anything shorter than 18 characters after removing spaces is rejected without
            ' computing.
            If totalCount >= 18 Then

                ' Characters from index 7 onward come first, so positions 4 to 6 are left out of
                ' the check. Digits are copied and letters become their code minus 55, e.g. "Z"
                ' gives "35".
                For i = 7 To totalCount - 1
                    If IsNumeric(cidNummer.Substring(i, 1)) Then
                        totalAlldigits = totalAlldigits & cidNummer.Substring(i, 1)
                    Else
                        totalAlldigits = totalAlldigits & CStr(Asc(cidNummer.Substring(i, 1)) - 55).Replace(" ", "")
                    End If
                Next

                ' The country code and check digits (indices 0 to 3) are appended last, mirroring
                ' the rearrangement in IBANCheck.
                For i = 0 To 3
                    If IsNumeric(cidNummer.Substring(i, 1)) Then
                        totalAlldigits = totalAlldigits & cidNummer.Substring(i, 1)
                    Else
                        totalAlldigits = totalAlldigits & CStr(Asc(cidNummer.Substring(i, 1)) - 55).Replace(" ", "")
                    End If
                Next

                ' The digit string is converted to Decimal in one go rather than in chunks. A
                ' string with more digits than Decimal can hold throws, and the Catch turns that
                ' into False.
                CIDcorrect = (CDec(totalAlldigits) Mod 97) = 1

            End If

        Catch ex As Exception
        End Try

        Return CIDcorrect

    End Function

    ''' <summary>
    ''' Returns "" when the IBAN is null or blank, shorter than 8 characters, or has a bank code not
    ''' in the table. Only spaces are removed before slicing.
    ''' </summary>
    Public Shared Function BICFromIBAN(ByVal IBAN As String) As String

        Dim BIC As String = ""

        If Not String.IsNullOrWhiteSpace(IBAN) Then

            IBAN = IBAN.Replace(" ", "")

            'only possible if IBAN holds the bank code
            If IBAN.Length >= 8 Then

                ' Characters 4 to 7 hold the bank code. Upper-casing lets lowercase input match
                ' the cases below.
                Dim nibr As String = IBAN.Substring(4, 4).ToUpper()

                'dutch banks
                Select Case nibr
                    Case "ABNA"
                        BIC = "ABNANL2A"
                    Case "ABNC"
                        BIC = "ABNCNL2A"
                    Case "ADYB"
                        BIC = "ADYBNL2A"
                    Case "AEGO"
                        BIC = "AEGONL2U"
                    Case "AINH"
                        BIC = "AINHNL22"
                    Case "ANDL"
                        BIC = "ANDLNL2A"
                    Case "ARBN"
                        BIC = "ARBNNL22"
                    Case "ARSN"
                        BIC = "ARSNNL21"
                    Case "ASNB"
                        BIC = "ASNBNL21"
                    Case "BARC"
                        BIC = "BARCNL22"
                    Case "BCIT"
                        BIC = "BCITNL2A"
                    Case "BICK"
                        BIC = "BICKNL2A"
                    Case "BINK"
                        BIC = "BINKNL21"
                    Case "BITS"
                        BIC = "BITSNL2A"
                    Case "BKCH"
                        BIC = "BKCHNL2R"
                    Case "BKMG"
                        BIC = "BKMGNL2A"
                    Case "BLGW"
                        BIC = "BLGWNL21"
                    Case "BNDA"
                        BIC = "BNDANL2A"
                    Case "BNGH"
                        BIC = "BNGHNL2G"
                    Case "BNPA"
                        BIC = "BNPANL2A"
                    Case "BOFA"
                        BIC = "BOFANLNX"
                    Case "BOFS"
                        ' This entry returns 11 characters while the others shown return 8, so
                        ' callers should not assume a fixed BIC length.
                        BIC = "BOFSNL21002"
                    Case "BOTK"
                        BIC = "BOTKNL2X"
                    Case "BUKK"
                        BIC = "BUKKNL22"
                    Case "BUNQ"
                        BIC = "BUNQNL2A"
                    Case "BUUT"
                        BIC = "BUUTNL2A"
                    Case "CCBV"
                        BIC = "CCBVNL2A"
                    Case "CEPA"
                        BIC = "CEPANL2A"
                    Case "CHAS"
                        BIC = "CHASNL2X"
                    Case "CITC"
                        BIC = "CITCNL2A"
                    Case "CITI"
                        BIC = "CITINL2X"
                    Case "CLRB"
                        BIC = "CLRBNL2A"
                    Case "COBA"
                        BIC = "COBANL2X"
                    Case "DELE"
                        BIC = "DELENL22"
                    Case "DEUT"
                        BIC = "DEUTNL2A"
                    Case "DHBN"
                        BIC = "DHBNNL2R"
                    Case "DNIB"
                        BIC = "DNIBNL2G"
                    Case "EBPB"
                        BIC = "EBPBNL22"
                    Case "EBUR"
                        BIC = "EBURNL21"
                    Case "FBHL"
                        BIC = "FBHLNL2A"
                    Case "FLOR"
                        BIC = "FLORNL2A"
                    Case "FNOM"
                        BIC = "FNOMNL22"
                    Case "FRNX"
                        BIC = "FRNXNL2A"
                    Case "FROM"
                        BIC = "FROMNL2A"
                    Case "FVLB"
                        BIC = "FVLBNL22"
                    Case "FXBB"
                        BIC = "FXBBNL22"
                    Case "GILL"
                        BIC = "GILLNL2A"
                    Case "HAND"
                        BIC = "HANDNL2A"
                    Case "HIFX"
                        BIC = "HIFXNL2A"
                    Case "HUSH"
                        BIC = "HUSHNL2A"
                    Case "HSBC"
                        BIC = "HSBCNL2A"
                    Case "ICBC"
                        BIC = "ICBCNL2A"
                    Case "ICBK"
                        BIC = "ICBKNL2A"
                    Case "ICEP"
                        BIC = "ICEPNL21"
                    Case "INGB"
                        BIC = "INGBNL2A"
                    Case "ISAE"
                        BIC = "ISAENL2A"
                    Case "ISBK"
                        BIC = "ISBKNL2A"
                    Case "KABA"
                        BIC = "KABANL2A"
                    Case "KNAB"
                        BIC = "KNABNL2H"
                    Case "KOEX"
                        BIC = "KOEXNL2A"
                    Case "KRED"
                        BIC = "KREDNL2X"
                    Case "LOYD"
                        BIC = "LOYDNL2A"
                    Case "LPLN"
                        BIC = "LPLNNL2F"
                    Case "MHCB"
                        BIC = "MHCBNL2A"
                    Case "MLLE"
                        BIC = "MLLENL2A"
                    Case "MODR"
                        BIC = "MODRNL22"
                    Case "NNBA"
                        BIC = "NNBANL2G"
                    Case "NWAB"
                        BIC = "NWABNL2G"
                    Case "PANX"
                        BIC = "PANXNL22"
                    Case "PCBC"
                        BIC = "PCBCNL2A"
                    Case "PNOW"
                        BIC = "PNOWNL2A"
                    Case "RABO"
                        BIC = "RABONL2U"
                    Case "RBRB"
                        BIC = "RBRBNL21"
                    Case "REVO"
                        BIC = "REVONL22"
                    Case "SBOS"
                        BIC = "SBOSNL2A"
                    Case "SNSB"
                        BIC = "SNSBNL2A"
                    Case "SOGE"
                        BIC = "SOGENL2A"
                    Case "SWNB"
                        BIC = "SWNBNL22"
                    Case "TRBK"
                        BIC = "TRBKNL2A"
                    Case "TRIO"
                        BIC = "TRIONL2U"
                    Case "UGBI"
                        BIC = "UGBINL2A"
                    Case "VOWA"
                        BIC = "VOWANL21"
                    Case "VPAY"
                        BIC = "VPAYNL22"
                    Case "VTPS"
                        BIC = "VTPSNL2R"
                    Case "VVID"
                        BIC = "VVIDNL22"
                    Case "WOFT"
                        BIC = "WOFTNL22"
                    Case "YOUR"
                        BIC = "YOURNL2A"
                    Case "ZWLB"
                        BIC = "ZWLBNL21"

                    Case "BCDM"
                        BIC = "BCDMNL22"
                    Case "DLBK"
                        BIC = "DLBKNL2A"
                    Case "HHBA"
                        BIC = "HHBANL22"
                End Select
            End If
        End If

        ' The result is "" for every input that matches no case.
        Return BIC

    End Function

    ''' <summary>
    ''' Returns "" unless the input is exactly 18 characters and passes IBANCheck. Spaces are not
    ''' removed here, so a spaced IBAN gives "". Note that IBANCheck also reports a blank string as
    ''' valid.
    ''' </summary>
    Public Shared Function OldNumberFromIBAN(ByVal ibanNummer As String) As String

        Dim CID As String = ""

        'length check (18) and IBAN check
        If ibanNummer.Length = 18 AndAlso IBANCheck(ibanNummer) Then

            'only valid for netherlands IBAN
            'is numeric ok?
            Dim totalAlldigits As String = ibanNummer.Substring(9)

            'only valid for numeric values
            If IsNumeric(totalAlldigits) Then
                'in combined situation first two digits are always '00', when checked record in database 
                'cid starts with 'P'
                If totalAlldigits.Substring(0, 2) = "00" Then
                    ' When the 9-digit tail starts with "00", CLng drops all leading zeros and "P"
                    ' is added, e.g. "001234567" becomes "P1234567".
                    CID = "P" & CLng(totalAlldigits).ToString
                Else
                    ' Otherwise the 9 digits are returned as they stand, e.g. "123456789".
                    CID = totalAlldigits
                End If
            End If

        End If

        Return CID

    End Function

End Class
