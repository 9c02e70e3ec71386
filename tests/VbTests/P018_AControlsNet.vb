' Tests of part 018 AControlsNet.
Imports System.Reflection
Imports A_Controls_Net
Imports Xunit

Public Class P018_AControlsNet

    ''' <summary>
    ''' Invokes the protected Control.OnKeyDown through reflection, as a key press reaching the form
    ''' would, without needing keyboard focus or real input.
    ''' </summary>
    Private Shared Sub KeyDown(f As Form, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub J018_1_OnlyActiveFKeysReachTheScreenAndEnterIsSpecial()
        Using f As New DORDAZA_BaseForm
            Dim pressed As New List(Of A_FkeysControl.at_FKeysEnum), special As New List(Of Keys)
            AddHandler f.FKeyPressed, Sub(b, e) pressed.Add(b)
            AddHandler f.SpecialKeyPressed, Sub(k) special.Add(k)
            ' Only F2 and F9 are made active; F9Save has the same value as F9, as the alias test
            ' shows.
            f.FKeysControl.CustomButtons = A_FkeysControl.at_FKeysEnum.F2 Or A_FkeysControl.at_FKeysEnum.F9Save
            f.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F9, "F9 (Opslaan)")
            f.Show()
            ' Clicking the F9 button raises FKeyPressed as a key press would.
            CType(f.FKeysControl.Controls.Find("btnF9", True)(0), Button).PerformClick()
            ' F7 is not active, so it must not reach FKeyPressed, while Enter goes to
            ' SpecialKeyPressed instead.
            For Each k In {Keys.F2, Keys.F7, Keys.Enter}
                KeyDown(f, k)
            Next
            ' The list holds the F9 click first and the F2 press second, as numeric enum values;
            ' the F7 press adds nothing.
            Assert.Equal({256, 2}, pressed.Select(Function(b) CInt(b)))
            Assert.Equal(Keys.Enter, special.Single())
            Assert.Equal("F9 (Opslaan)", f.FKeysControl.Controls.Find("btnF9", True)(0).Text)
            ' A button whose key is not in CustomButtons is hidden.
            Assert.False(f.FKeysControl.Controls.Find("btnF7", True)(0).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AliasesEqualTheirKeysSoVb6KeyNumbersMapOnTheScreenCases()
        ' The aliases share the value of their key, so code using either name takes the same path.
        Assert.Equal(A_FkeysControl.at_FKeysEnum.F9, A_FkeysControl.at_FKeysEnum.F9Save)
        Assert.Equal(A_FkeysControl.at_FKeysEnum.F5, A_FkeysControl.at_FKeysEnum.F5Close)
        Assert.Equal(A_FkeysControl.at_FKeysEnum.F12, A_FkeysControl.at_FKeysEnum.Fkey_F12)
        ' The values are bit flags, so combining two keys with Or adds them: 8 and 32 give 40.
        Assert.Equal(8 + 32, CInt(A_FkeysControl.at_FKeysEnum.F4_Sluiten Or A_FkeysControl.at_FKeysEnum.F6_Zoeken))
        Assert.Equal(Enums.ControlStyles.Numeric, Enums.ControlStyles.Number)
        Assert.Equal(Enums.FilterStringModes.Characters_Allowed, Enums.FilterStringModes.Custom)
    End Sub

    <Fact>
    Public Sub StatusClearEmptiesTheTextOtherModesKeepIt()
        Using f As New DORDAZA_BaseForm
            ' With StatusMode Ok the text is kept; switching to None clears it.
            f.StatusText = "bewaard"
            f.StatusMode = DORDAZA_BaseForm.StatusModes.Ok
            Assert.Equal("bewaard", f.StatusText)
            f.StatusMode = DORDAZA_BaseForm.StatusModes.None
            Assert.Equal("", f.StatusText)
        End Using
    End Sub

    <Fact>
    Public Sub J018_2_NumberOutsideItsLimitsIsClampedAndMarked()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' nl-NL makes the comma the decimal separator and puts dates in day-month-year order,
        ' which the expected values below rely on.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
        Using f As New Form
            ' UseMinMax switches on the 1 to 100 limits; without it no clamping is expected.
            Dim aantal As New A_TextV3 With {.ControlStyle = Enums.ControlStyles.Numeric, .UseMinMax = True, .MinValue = 1, .MaxValue = 100}
            Dim datum As New A_TextV3 With {.ControlStyle = Enums.ControlStyles.DateField, .Top = 30}
            Dim errors As New List(Of String)
            AddHandler aantal.ValidationError, Sub(m) errors.Add(m)
            f.Controls.AddRange({aantal, datum})
            f.Show()
            aantal.Text = "250"
            datum.Text = "14-03-2026"
            ' ValidateChildren runs each control's validation, which parses and checks the typed
            ' text.
            f.ValidateChildren()
            ' 250 is above MaxValue 100, so the value is clamped to 100, the field is marked, and
            ' one message names the valid range.
            Assert.Equal(100.0, aantal.Value)
            Assert.True(aantal.FieldContainsError)
            Assert.Equal({"Ongeldige waarde (Geldige waarde: 1 t/m 100)"}, errors)
            Assert.Equal(New Date(2026, 3, 14), datum.Value)
            ' EigenVal reads with the nl-NL separators: the point groups thousands and the comma
            ' marks decimals, so 1.234,56 gives 1234.56.
            Assert.Equal(1234.56, New A_GlobalFunctions().EigenVal("1.234,56"))
        End Using
        ' Restores the culture the thread had before the test.
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    <Fact>
    Public Sub J018_2_ImpossibleDateFollowsInvalidDateAction()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
        Using f As New Form
            ' Each field gets its own InvalidDateAction, so one validation pass shows both
            ' outcomes side by side.
            Dim vandaag As New A_TextV3 With {.ControlStyle = Enums.ControlStyles.DateField, .InvalidDateAction = Enums.InvalidDateActions.Set_Current_Date}
            Dim melden As New A_TextV3 With {.ControlStyle = Enums.ControlStyles.DateField, .InvalidDateAction = Enums.InvalidDateActions.Raise_Event, .Top = 30}
            Dim leeg As New A_TextV3 With {.ControlStyle = Enums.ControlStyles.DateField, .InvalidDateAction = Enums.InvalidDateActions.Raise_Event, .Top = 60}
            Dim errors As New List(Of String)
            AddHandler melden.ValidationError, Sub(m) errors.Add(m)
            AddHandler leeg.ValidationError, Sub(m) errors.Add(m)
            f.Controls.AddRange({vandaag, melden, leeg})
            f.Show()
            ' The text goes into the inner masked box found by name; 31 February does not exist.
            vandaag.Controls.Find("mtbInput", True)(0).Text = "31-02-2026"
            melden.Controls.Find("mtbInput", True)(0).Text = "31-02-2026"
            f.ValidateChildren()
            ' Set_Current_Date replaces the impossible date with today and reports no error.
            Assert.Equal(Date.Today, vandaag.Value)
            Assert.False(vandaag.FieldContainsError)
            ' Raise_Event marks the field, while the empty field raises nothing, so the list ends
            ' up holding a single message.
            Assert.True(melden.FieldContainsError)
            Assert.False(leeg.FieldContainsError)
            Assert.Equal({"Ongeldige datum"}, errors)
        End Using
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    <Fact>
    Public Sub J018_3_RecurrenceSettingsRoundTrip()
        Using f As New Form, h As New A_DatumHerhaalSelector
            f.Controls.Add(h)
            f.Show()
            h.StartDate = New Date(2026, 3, 10)
            ' The settings are written through the property and read back through it.
            h.ReoccurenceSettings = New A_DatumHerhaalSelector.RepeatSettings With {.PerPeriod = A_DatumHerhaalSelector.PerPeriods.Maand, .Period = 2, .EveryNth = A_DatumHerhaalSelector.EveryNths.Second, .OnThuesday = True}
            Dim r = h.ReoccurenceSettings
            ' Period, interval, nth and the ticked weekday come back as set, and an untouched
            ' weekday stays False.
            Assert.Equal({A_DatumHerhaalSelector.PerPeriods.Maand, 2, A_DatumHerhaalSelector.EveryNths.Second, True, False}, New Object() {r.PerPeriod, r.Period, r.EveryNth, r.OnThuesday, r.OnMonday})
        End Using
    End Sub

    <Fact>
    Public Sub RecurrenceNewWeekdayReplacesTheTickedOneAndYearDayStopsAtMonthEnd()
        Using f As New Form, h As New A_DatumHerhaalSelector
            f.Controls.Add(h)
            f.Show()
            ' 9 March 2026 falls on a Monday; the test expects a Friday set afterwards to replace
            ' that day rather than add to it.
            h.StartDate = New Date(2026, 3, 9)
            h.ReoccurenceSettings = New A_DatumHerhaalSelector.RepeatSettings With {.PerPeriod = A_DatumHerhaalSelector.PerPeriods.Week, .Period = 1, .OnFriday = True}
            Dim r = h.ReoccurenceSettings
            Assert.Equal({False, True}, {r.OnMonday, r.OnFriday})
            h.ReoccurenceSettings = New A_DatumHerhaalSelector.RepeatSettings With {.PerPeriod = A_DatumHerhaalSelector.PerPeriods.Jaar}
            ' February with day 30 does not exist, so the start date stops at the last day of
            ' February, the 28th in 2026.
            CType(h.Controls.Find("cbJaar_Maand1", True)(0), A_ComboBox).Value = 2
            CType(h.Controls.Find("tbJaar_Dag", True)(0), A_TextV3).Value = 30
            Assert.Equal(New Date(2026, 2, 28), h.StartDate)
        End Using
    End Sub

    <Theory>
    <InlineData("12abc3", "12-ABC-3", True)>
    <InlineData("1ABC23", "1-ABC-23", True)>
    <InlineData("12ABCD", "12-AB-CD", True)>
    <InlineData("A1B2C3", "A1B2C3", False)>
    <InlineData("ABC12", "", False)>
    Public Sub J018_4_PlateGroupsOfDigitsAndLetters(plate As String, expected As String, expectedValid As Boolean)
        Dim valid As Boolean
        ' The result comes back as the return value and validity through the ByRef argument: an
        ' alternating mix is returned unchanged and invalid, and five characters return empty.
        Assert.Equal(expected, New A_GlobalFunctions().FormatLicensePlate(plate, valid))
        Assert.Equal(expectedValid, valid)
    End Sub

    <Fact>
    Public Sub FormatProviderPlatesPlaceholdersAndNetFormats()
        Dim p As New IXNOTIA_FormatProvider
        ' Each @ takes one character of the value and other characters are copied; the
        ' five-character value runs out, so its last @ becomes a space.
        Assert.Equal("12-ABC-3 / A1-B2-C3 / AB-C1-2 ", String.Format(p, "{0:@@-@@-@@} / {1:@@-@@-@@} / {2:@@-@@-@@}", "12ABC3", "A1B2C3", "ABC12"))
        ' Formats without @ use the usual .NET number and date formats, and DBNull prints as
        ' empty.
        Assert.Equal("000042 14-03-2026 ", String.Format(p, "{0:000000} {1:dd-MM-yyyy} {2}", 42, New Date(2026, 3, 14), DBNull.Value))
        ' GetFormat returns the provider itself only for ICustomFormatter and Nothing for a number
        ' format request.
        Assert.Same(p, p.GetFormat(GetType(ICustomFormatter)))
        Assert.Null(p.GetFormat(GetType(Globalization.NumberFormatInfo)))
    End Sub

End Class
