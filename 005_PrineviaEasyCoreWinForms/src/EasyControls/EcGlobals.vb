' Shared helpers for the edit controls. EcDisplayFormat lists base display formats, aliases that
' share their values, and further formats numbered from 13. SetRegularExpression turns a format
' and length limits into a RegEx edit mask plus an optional display format. It writes to the mask
' only when the new pattern is non-empty and differs from the current EditMask, so repeated calls
' with the same inputs leave both untouched. SetErrorText prefers the last message recorded by
' EeException over the editor's own text.
Option Infer On
Option Explicit On
Option Strict On

Imports Prinevia.EasyCore.EasyException
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Utils

Namespace EasyControls
  Public Class EcGlobals
    Public Enum EcDisplayFormat
      Geen
      GeheelGetal
      GeheelGetalPositief
      DecimaalGetal
      DecimaalGetalPositief
      JaNee
      Telefoonnummer
      Datum
      DatumTijd
      Tijd
      Kenteken
      AanUit
      Postcode
      ''' <summary>
      ''' Aliases reuse a base value: Bedrag and EDFPercent both equal DecimaalGetal (3) and get the
      ''' same mask.
      ''' </summary>
      EDFNone = Geen
      EDFInteger = GeheelGetal
      EDFAmount = DecimaalGetal
      EDFPercent = DecimaalGetal
      EDFAmountPA = DecimaalGetalPositief
      Aantal = GeheelGetal
      Bedrag = DecimaalGetal
      Ratio = DecimaalGetal
      Percentage = DecimaalGetal
      Afstand = GeheelGetalPositief
      Getal = GeheelGetal
      Telefoon = Telefoonnummer
      [Integer] = GeheelGetal
      IntegerOnly = GeheelGetal
      numeriekGeheel = GeheelGetal
      Numeriek = DecimaalGetal
      Tellerstand = GeheelGetalPositief
      CijferNoPoints = GeheelGetalPositief
      Kenteken2008 = Kenteken
      Licenseplate = Kenteken
      String_Postalcode = Postcode
      ''' <summary>
      ''' Geldig and the members after it take 13 upward, following Postcode's 12. None of them has
      ''' a case in SetRegularExpression, so they get no mask.
      ''' </summary>
      Geldig = 13
      Indien_Numeriek
      alphanumeriek
      Text_Uppercase_As_you_type
      UpperCase
      LeadingZeros
      KentekenCardNr
      MMKNumber
    End Enum

    ''' <summary>
    ''' Overload without a custom filter. It passes an empty filter, so format Geen yields no
    ''' pattern through this route.
    ''' </summary>
    Public Shared Sub SetRegularExpression(format As EcDisplayFormat, ByVal maxLength As Integer, ByVal maxDecimals As Integer, ByRef mask As MaskProperties, ByRef displayFormat As FormatInfo, Optional clearRegularExpression As Boolean = False)

      SetRegularExpression(format, maxLength, maxDecimals, mask, displayFormat, "", clearRegularExpression)

    End Sub
    Public Shared Sub SetRegularExpression(format As EcDisplayFormat, ByVal maxLength As Integer, ByVal maxDecimals As Integer, ByRef mask As MaskProperties, ByRef displayFormat As FormatInfo, ByVal customFilterString As String, Optional clearRegularExpression As Boolean = False)
      ' Stelt de $FilterString zodanig in, dat precies wordt aangegeven wat in de box geplaatst kan worden.
      ' Zo kan ik ervoor zorgen, dat in een veld waar een hoeveelheid moet worden vermeld, alleen maar getallen en een punt mogen worden ingevuld.
      ' -----------------------------
      ' Wat kan ik opnemen in de customFilterString:
      ' 0-9 : Dat is een getal van 0 tot en met 9
      ' sq (spatie) : Een spatie
      ' -----------------------------
      Dim regex As String = ""
      Dim displayFormatString As String = ""

      Dim lenDescription As String = ""
      ' Length suffix for the single-pattern cases: maxLength 5 gives "{0,5}", while 0 or less
      ' gives "+" (one or more).
      If maxLength > 0 Then
        lenDescription = "{0," & maxLength.ToString() & "}"
      Else
        lenDescription = "+"
      End If

      ' Invoer ondersteunde formats: Text, number (with precision).
      Select Case format
        Case EcDisplayFormat.GeheelGetal
          '                Geheel     01 /-01  01-01   05-03-1968   05:01:23   12345.AB (Kostenplaats)
          '                Niet null  Pos/neg  Dec      Datum      Tijd       String (code)
          regex = "[-]?[0-9]" & lenDescription

        Case EcDisplayFormat.GeheelGetalPositief
          '                Geheel     01 /-01  01-01   05-03-1968   05:01:23   12345.AB (Kostenplaats)
          '                Niet null  Pos/neg  Dec      Datum      Tijd       String (code)
          regex = "\d" & lenDescription

        Case EcDisplayFormat.DecimaalGetal
          '                Geheel     01 /-01  01-01   05-03-1968   05:01:23   12345.AB (Kostenplaats)
          '                Niet null  Pos/neg  Dec      Datum      Tijd       String (code)
          If maxLength = 0 Then
            regex = "[-]?[0-9]*\.?[0-9]{0," & maxDecimals.ToString() & "}"
          Else
            regex = "[-]?[0-9]{0," & ((maxLength - maxDecimals).ToString()) & "}\.?[0-9]{0," & maxDecimals.ToString() & "}"
          End If

          ' One zero per decimal: maxDecimals 2 gives "0.00", and 0 decimals gives "0.".
          displayFormatString = "0." & StrDup(maxDecimals, "0")

        Case EcDisplayFormat.DecimaalGetalPositief
          '                Geheel     01 /-01  01-01   05-03-1968   05:01:23   12345.AB (Kostenplaats)
          '                Niet null  Pos/neg  Dec      Datum      Tijd       String (code)
          If maxLength = 0 Then
            regex = "[0-9]*\.?[0-9]{0," & maxDecimals.ToString() & "}"
          Else
            regex = "[0-9]{0," & ((maxLength - maxDecimals).ToString()) & "}\.?[0-9]{0," & maxDecimals.ToString() & "}"
          End If

          displayFormatString = "0." & StrDup(maxDecimals, "0")

        Case EcDisplayFormat.Kenteken
          ' Fixed pattern of exactly six uppercase letters or digits; maxLength is not used.
          regex = "[0-9A-Z]{6}"

        Case EcDisplayFormat.Postcode
          ' Exactly four digits followed by two uppercase letters; maxLength is not used.
          regex = "[0-9]{4}[A-Z]{2}"

        Case EcDisplayFormat.Geen
          If customFilterString <> "" Then
            ' The filter becomes the contents of a character class repeated up to maxLength times.
            ' Slashes and hyphens in it are escaped first, so each stands as a literal character.
            customFilterString = customFilterString.Replace("/", "\/").Replace("-", "\-")
            If maxLength > 0 Then
              regex = "[" & customFilterString & "]{0," & maxLength.ToString() & "}"
            Else
              regex = "[" & customFilterString & "]" & lenDescription
            End If
          End If

      End Select

      ' In effect this takes every format except Geen, plus Geen with a pattern built from a
      ' custom filter. Only Geen without a filter reaches the clearing branch.
      If format <> EcDisplayFormat.Geen OrElse format = EcDisplayFormat.Geen AndAlso Not String.IsNullOrEmpty(regex) Then
        ' Writing is skipped when the pattern is empty, as for formats without a case such as
        ' Datum, or already equals the EditMask. In the second case the display format is not
        ' touched either.
        If mask.EditMask <> regex AndAlso regex <> "" Then
          mask.MaskType = MaskType.RegEx
          mask.EditMask = regex

          If displayFormat IsNot Nothing Then
            ' Only the decimal formats set displayFormatString; any other pattern resets the
            ' display format to none.
            If displayFormatString <> "" Then
              displayFormat.FormatType = FormatType.Custom
              displayFormat.FormatString = displayFormatString
            Else
              displayFormat.FormatType = FormatType.None
              displayFormat.FormatString = ""
            End If
          End If
        End If
      Else
        ' Clearing happens only on request, so a mask set earlier stays on a Geen control unless
        ' clearRegularExpression is True.
        If clearRegularExpression Then
          mask.MaskType = MaskType.None
          mask.EditMask = ""
          If displayFormat IsNot Nothing Then
            displayFormat.FormatType = FormatType.None
            displayFormat.FormatString = ""
          End If
        End If
      End If
    End Sub

    Public Shared Sub SetErrorText(e As InvalidValueExceptionEventArgs, Optional ShowErrorDialog As Boolean = False)
      ' Order of preference: the last EeException message, then the editor's own text, then a
      ' generic fallback.
      If EeException.LastMessage <> "" Then
        e.ErrorText = EeException.LastMessage
      ElseIf e.ErrorText = "" Then
        e.ErrorText = "Ongeldige waarde."
      End If
      If ShowErrorDialog Then
        EcMsgBox.Show(e.ErrorText, MsgBoxStyle.Critical, "", Nothing, False)
      End If
    End Sub
  End Class
End Namespace
