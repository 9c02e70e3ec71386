' Jobs of part 018 AControlsNet (plain WinForms control kit).
Imports System.Reflection
Imports A_Controls_Net

Partial Public Class HostJobs

    ''' <summary>Keys pressed on the form itself, as when the user types them in any field.</summary>
    Private Shared Sub Key018(f As Form, key As Keys)
        ' OnKeyDown is a protected instance method of Control, so it is invoked through reflection
        ' with NonPublic and Instance flags. This raises the form's KeyDown as if the key had been
        ' pressed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>J018-1 [file]: a screen on DORDAZA_BaseForm with F2 and F9 active: click F9, press F2, F7 (not active) and Enter.</summary>
    Public Shared Sub J018_1(args As String())
        Dim f As New DORDAZA_BaseForm With {.Text = "J018-1"}
        f.Controls.Add(New TextBox With {.Name = "txt", .Location = New Point(10, 10)})
        ' Only F9Save gets a custom caption.
        f.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F9Save, "F9 (Opslaan)")
        ' The buttons are combined with Or as flags, so F2 and F9 are active and F7 is not.
        f.FKeysControl.CustomButtons = A_FkeysControl.at_FKeysEnum.F2 Or A_FkeysControl.at_FKeysEnum.F9
        AddHandler f.FKeyPressed, Sub(b, e)
                                      Console.WriteLine("FKeyPressed " & e.KeyCode.ToString())
                                      ' The button argument b chooses the status: F9Save gives Ok
                                      ' and every other button gives Warning. The status text then
                                      ' names the key code.
                                      f.StatusMode = If(b = A_FkeysControl.at_FKeysEnum.F9Save, DORDAZA_BaseForm.StatusModes.Ok, DORDAZA_BaseForm.StatusModes.Warning)
                                      f.StatusText = e.KeyCode.ToString() & " afgehandeld"
                                  End Sub
        AddHandler f.SpecialKeyPressed, Sub(k) Console.WriteLine("SpecialKeyPressed " & k.ToString())
        f.Show()
        Press015(f, 9)
        Console.WriteLine("status: " & f.StatusText)
        ' F7 is not among the CustomButtons and Enter is not a function key; the second status
        ' line shows the text the handler last wrote.
        For Each k In {Keys.F2, Keys.F7, Keys.Enter}
            Key018(f, k)
        Next
        Console.WriteLine("status: " & f.StatusText)
        ' A screenshot is taken only when a file name is passed.
        If args.Length > 0 Then Snap015(f, args(0))
        ' The StatusText printed after switching to Clear shows what Clear leaves behind.
        f.StatusMode = DORDAZA_BaseForm.StatusModes.Clear
        Console.WriteLine("Clear: '{0}'", f.StatusText)
        f.Close()
    End Sub

    ''' <summary>J018-2 [file]: labelled inputs: a number limited to 1-100, a date, a licence plate, capitals only, a mandatory check box and a combo.</summary>
    Public Shared Sub J018_2(args As String())
        Dutch023()
        Dim f As New Form With {.ClientSize = New Size(420, 200)}
        ' UseMinMax limits the number to 1-100, so the "250" set below is out of range. The
        ' ValidationError handler prints the message for it.
        Dim aantal As New A_TextV3 With {.LabelEnabled = True, .LabelText = "Aantal", .ControlStyle = Enums.ControlStyles.Numeric, .UseMinMax = True, .MinValue = 1, .MaxValue = 100, .Location = New Point(5, 5), .Size = New Size(400, 22)}
        Dim datum As New A_TextV3 With {.LabelEnabled = True, .LabelText = "Datum", .ControlStyle = Enums.ControlStyles.DateField, .Location = New Point(5, 30), .Size = New Size(400, 22)}
        Dim kenteken As New A_TextV3 With {.LabelEnabled = True, .LabelText = "Kenteken", .ControlStyle = Enums.ControlStyles.License_Plate, .Location = New Point(5, 55), .Size = New Size(400, 22)}
        Dim naam As New A_TextV3 With {.LabelEnabled = True, .LabelText = "Code", .ControlStyle = Enums.ControlStyles.Chars_Only_To_CAPS, .Location = New Point(5, 80), .Size = New Size(400, 22)}
        Dim akkoord As New A_Checkbox With {.LabelEnabled = True, .LabelText = "Akkoord", .FieldMandatory = True, .Location = New Point(5, 105)}
        ' The dictionary becomes a list of KeyValuePair, so DisplayMember "Value" shows "Beurt" or
        ' "APK" and ValueMember "Key" holds 1 or 2. Setting Value = 2 therefore selects "APK".
        Dim soort As New A_ComboBox With {.LabelEnabled = True, .LabelText = "Soort", .DisplayMember = "Value", .ValueMember = "Key", .Location = New Point(5, 130), .Size = New Size(400, 24),
                                          .DataSource = New Dictionary(Of Integer, String) From {{1, "Beurt"}, {2, "APK"}}.ToList()}
        f.Controls.AddRange({aantal, datum, kenteken, naam, akkoord, soort})
        AddHandler aantal.ValidationError, Sub(m) Console.WriteLine("Aantal ValidationError: " & m)
        f.Show()
        aantal.Text = "250" : datum.Text = "14-03-2026" : kenteken.Text = "12abc3" : soort.Value = 2
        Dim typed = ""
        ' Each character goes through the protected OnKeyPress of the inner control found as
        ' "mtbInput" (searched recursively). A character is kept only if the control did not set
        ' Handled, which means it did not reject it.
        For Each c As Char In "ab1c"
            Dim e As New KeyPressEventArgs(c)
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(naam.Controls.Find("mtbInput", True)(0), {e})
            typed &= If(e.Handled, "", e.KeyChar)
        Next
        Console.WriteLine("Code: typed ab1c, kept '{0}'", typed)
        ' Only the kept characters are put in the field, so its text matches what typing would
        ' leave.
        naam.Text = typed
        ' ValidateChildren raises validation on every child, so the out-of-range number and the
        ' unticked mandatory box are checked here before the values are printed.
        f.ValidateChildren()
        Console.WriteLine("Aantal {0} (error mark {1}), Datum {2:yyyy-MM-dd}, Kenteken {3}, Soort {4}, Akkoord {5} (mandatory {6})",
                          aantal.Value, aantal.FieldContainsError, datum.Value, kenteken.Text, soort.Value, akkoord.Value, akkoord.FieldMandatory)
        If args.Length > 0 Then Snap015(f, args(0))
        f.Close()
    End Sub

    ''' <summary>J018-3: recurrence editor: every 2nd Tuesday of every month until 30 June, read back.</summary>
    Public Shared Sub J018_3(args As String())
        Dim f As New Form With {.ClientSize = New Size(480, 120)}
        Dim h As New A_DatumHerhaalSelector With {.Dock = DockStyle.Fill}
        f.Controls.Add(h)
        f.Show()
        ' 10 March 2026 is a Tuesday, and it is the second Tuesday of March because the 1st is a
        ' Sunday and the first Tuesday is the 3rd. The start date is therefore itself a match.
        h.StartDate = New Date(2026, 3, 10)
        h.Reocurring = True
        h.ReoccurenceSettings = New A_DatumHerhaalSelector.RepeatSettings With {.PerPeriod = A_DatumHerhaalSelector.PerPeriods.Maand, .Period = 1, .EveryNth = A_DatumHerhaalSelector.EveryNths.Second, .OnThuesday = True}
        h.EndDate = New Date(2026, 6, 30)
        Dim r = h.ReoccurenceSettings
        ' The seven day flags are read back in order Monday to Sunday and matched by index to "ma
        ' di wo do vr za zo". The Where drops days that are off, so only "di" (index 1,
        ' OnThuesday) is printed.
        Console.WriteLine("recurring {0}: {1} every {2}, {3} {4}, until {5:yyyy-MM-dd}", h.Reocurring, r.PerPeriod, r.Period, r.EveryNth,
                          String.Join(",", {r.OnMonday, r.OnThuesday, r.OnWednesday, r.OnThursday, r.OnFriday, r.OnSaturday, r.OnSunday}.Select(Function(d, i) If(d, "ma di wo do vr za zo".Split(" "c)(i), "")).Where(Function(x) x <> "")), h.EndDate)
        f.Close()
    End Sub

    ''' <summary>J018-4 [plates…]: Dutch licence plates grouped with dashes, and with the @@-@@-@@ format.</summary>
    Public Shared Sub J018_4(args As String())
        Dim gf As New A_GlobalFunctions
        ' Arguments, when given, replace the default plates. These defaults cover a lower-case
        ' plate, one that already has dashes and a five-character one.
        For Each plate In If(args.Length > 0, args, {"12abc3", "AB-12-CD", "1ABC23", "12ABCD", "A1B2C3", "ABC12"})
            Dim valid As Boolean
            ' FormatLicensePlate returns the grouped text and reports through the ByRef argument
            ' whether the plate was accepted.
            Dim result = gf.FormatLicensePlate(plate, valid)
            ' The same plate is also passed through String.Format with IXNOTIA_FormatProvider,
            ' which receives the custom format "@@-@@-@@".
            Console.WriteLine("{0}: '{1}' valid {2}; @@-@@-@@: '{3}'", plate, result, valid, String.Format(New IXNOTIA_FormatProvider(), "{0:@@-@@-@@}", plate))
        Next
    End Sub

End Class
