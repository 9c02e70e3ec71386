' Shows a DevExpress message box configured by a classic MsgBoxStyle, with a default icon and
' title, and line breaks taken from markers in the text.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

''' <summary>
''' Verzorgt het op uniforme wijze weergeven van mededelingen ..
''' </summary>
Public Class EcMsgBox

    Public Shared Shadows Function Show(Tekst As String, Optional Type As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Titel As String = "", Optional owner As IWin32Window = Nothing, Optional DoNotReplaceUnderscoreWithEnter As Boolean = False) As MsgBoxResult
        ' The masks split the style into bit groups whose numbers match the WinForms enums, e.g.
        ' YesNo Or Critical = 20 gives buttons 20 And 7 = 4 (YesNo) and icon 20 And 112 = 16
        ' (Error).
        Dim bu As MessageBoxButtons = (Type And 7)
        Dim ic As MessageBoxIcon = (Type And 112)
        Dim db As MessageBoxDefaultButton = (Type And 768)

        If ic = MessageBoxIcon.None Then
            ic = MessageBoxIcon.Information
        End If

        ' Question (32) matches none of the named icons, so it gets the generic title.
        If Titel = "" Then
            Select Case ic
                Case MessageBoxIcon.Error
                    Titel = "Fout..."
                Case MessageBoxIcon.Warning
                    Titel = "Waarschuwing..."
                Case MessageBoxIcon.Information
                    Titel = "Informatie..."
                Case Else
                    Titel = "Mededeling..."
            End Select
        End If

        ' In VB "\n" is the two literal characters, not an escape; a Nothing text stays Nothing.
        Tekst = Tekst?.Replace("\n", vbCrLf)

        If DoNotReplaceUnderscoreWithEnter = False Then
            Tekst = Tekst?.Replace("_", vbCrLf)
        End If

        XtraMessageBox.AllowCustomLookAndFeel = True

        If owner IsNot Nothing Then
            Return CType(XtraMessageBox.Show(owner, Tekst, Titel, bu, ic, db), MsgBoxResult)
        Else
            ' Without an owner, the global parent form is used.
            Return CType(XtraMessageBox.Show(GlobalFunctions.GetGlobalParentForm(), Tekst, Titel, bu, ic, db), MsgBoxResult)

        End If

    End Function


End Class
