' Shared helpers for parsing and formatting numbers, shortening article numbers, reading options
' from the EWDATA table, looking up internal article numbers, building signed authorization keys
' and naming meter units. GenereerVerkortNummer produces the shortened form that
' GetInternArtikelnr matches against the art_Verkort_Artikelnr column. GetEWDATAoptieBoolean
' builds on GetEWDATAoptie.
Imports System.Security.Cryptography
Imports Prinevia.Common
Imports Prinevia.Generic
Imports Prinevia.QuickORM

Public Class EwAlgemeen

  Private Const APPKEY As String = "APPKEY_PLACEHOLDER"


  ''' <summary>
  ''' Turns every comma into a period, so a value that uses a comma as decimal separator reads with
  ''' a period, optionally after applying Format with pFormatString.
  ''' </summary>
  Public Shared Function CCpIntern(pValue As String, Optional pFormatString As String = "") As String
    If pFormatString = "" Then
      Return Replace(pValue, ",", ".")
    Else
      Return Replace(Format(pValue, pFormatString), ",", ".")
    End If
  End Function
  ''' <summary>
  ''' Rounds half away from zero by adding half a unit with the sign of Number before truncating
  ''' with Fix: 2.345 at 2 digits gives 234.5 + 0.5 = 235, so 2.35, and -2.5 at 0 digits gives -3.
  ''' </summary>
  Public Shared Function EigenRound(ByVal Number As Double, Optional ByVal NumDigitsAfterDecimal As Integer = 0) As Double
    Return Fix(Number * (10 ^ NumDigitsAfterDecimal) + 0.5 * Math.Sign(Number)) / (10 ^ NumDigitsAfterDecimal)
  End Function

  Public Shared Function EigenVal(pValue As Object) As Double
    If IsNumeric(pValue) And Not IsNothing(pValue) Then
      ' Val only accepts a period as decimal separator, so commas are turned into periods first:
      ' "12,5" gives 12.5. Thousands separators are dropped first when the decimal separator is
      ' there too: with Dutch settings "1.234,56" gives 1234.56.
      Dim cValue As String = CStr(pValue)
      Dim nfi As Globalization.NumberFormatInfo = Globalization.NumberFormatInfo.CurrentInfo
      If cValue.Contains(nfi.NumberDecimalSeparator) Then cValue = cValue.Replace(nfi.NumberGroupSeparator, "")
      Return Conversion.Val(CCpIntern(cValue))
    Else
      ' Non-numeric input such as "abc" yields 0 rather than an error.
      Return 0
    End If
  End Function
  Public Shared Function FixDBNullDouble(ByVal value As Object, Optional ByVal defaultValue As Double = 0.0) As Double
    If IsDBNull(value) Then
      Return defaultValue
    Else
      Return CDbl(value)
    End If
  End Function

  ''' <summary>
  ''' Uppercases the value, keeps only A-Z and 0-9 and cuts the result to 25 characters: "ab-12/3x"
  ''' gives "AB123X".
  ''' </summary>
  Public Shared Function GenereerVerkortNummer(Value As String) As String
    Const GeldigeTekens As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
    Dim i As Integer
    Dim Temp As String
    Dim retStr As String

    Temp = UCase(Value)
    retStr = ""

    For i = 1 To Len(Temp)
      If InStr(1, GeldigeTekens, Mid(Temp, i, 1)) > 0 Then
        retStr = retStr & Mid(Temp, i, 1)
      End If
    Next

    If Len(retStr) > 25 Then
      retStr = Left(retStr, 25)
    End If

    Return retStr
  End Function


  ''' <summary>
  ''' Returns ewd_Value of the first EWDATA row whose ewd_data equals optie, or an empty string when
  ''' no row matches.
  ''' </summary>
  Public Shared Function GetEWDATAoptie(ByVal constring As String, ByVal optie As String) As String
    Dim command As New ExtSqlCommand("select * from EWDATA where ewd_data = @optie", False, constring)
    command.AddSqlParameter("@optie", optie)
    Dim dr = command.GetFirstDataRow
    If dr IsNot Nothing Then
      Return dr.Item("ewd_Value").ToString
    Else
      Return String.Empty
    End If
  End Function
  Public Shared Function GetEWDATAoptieBoolean(ByVal constring As String, ByVal optie As String) As Boolean
    ' An option that is absent arrives here as an empty string; False is passed as the second
    ' argument to String2Boolean.
    Return MainLib.String2Boolean(GetEWDATAoptie(constring, optie), False)
  End Function

  Public Shared Function GetInternArtikelnr(connString As String, artikelNr As String) As Integer
    ' An exact match on art_Artikelnr gets PRIO 1 and sorts above a row matched only through its
    ' shortened number, so TOP (1) prefers the exact article.
    Dim Command As New ExtSqlCommand($"SELECT TOP (1) art_InternArtikelnr AS InternArtikel, CASE WHEN art_Artikelnr = @artikelnummer THEN 1 ELSE 0 END AS PRIO, art_Artikelnr, art_Verkort_Artikelnr FROM ArtikelStam WHERE (art_Artikelnr = @artikelnummer) OR (art_Verkort_Artikelnr = @artikelnummerverkort) ORDER BY prio DESC", False, connString)
    Command.AddSqlParameter("@artikelnummer", artikelNr)
    Command.AddSqlParameter("@artikelnummerverkort", EwAlgemeen.GenereerVerkortNummer(artikelNr))
    Dim dr = Command.GetFirstDataRow
    If dr IsNot Nothing Then
      Return dr.Item("InternArtikel")
    Else
      ' 0 means no article matched either the full or the shortened number.
      Return 0
    End If
  End Function
  Public Shared Function GetAuthorizationKey() As String
    ' The source is a new GUID plus the current local time, joined by an underscore, so each call
    ' yields a different key.
    Dim HashSrc As String = Guid.NewGuid.ToString & "_" & Now.ToString("yyyyMMddHHmmss")
    Dim HashVal As String = HmacFunctions.GetSignature(HashSrc, APPKEY)
    ' The key is the source followed by its signature computed with APPKEY, so a receiver holding
    ' the same key can recompute and compare it.
    Return HashSrc & "_" & HashVal
  End Function

  Public Shared Function LetterToTellerstandEenheidString(tellerstandEenheidLetter As String, Optional verkort As Boolean = False) As String

    ' A missing letter falls back to kilometers, the same as an unknown letter.
    If String.IsNullOrEmpty(tellerstandEenheidLetter) Then
      If verkort Then Return "km" Else Return "kilometer"
    End If

    ' The comparison ignores case; X and G both mean there is no counter.
    Select Case tellerstandEenheidLetter.ToUpper
      Case "X", "G" 'Geen teller
        If verkort Then Return "GT" Else Return "Geen teller"
      Case "K" 'Kilometers
        If verkort Then Return "km" Else Return "kilometer"
      Case "M" 'Mijlen
        If verkort Then Return "mi" Else Return "mijl"
      Case "U" 'Uren
        If verkort Then Return "u" Else Return "uur"
      Case Else 'Kilometers
        If verkort Then Return "km" Else Return "kilometer"
    End Select

  End Function

End Class
