' Shows a text in a rich-text editor, either as a modal or a modeless dialog, and reports how the
' user left it. ShowKladblok loads the title, the text and the flags, then opens the form. Enter,
' Escape and the function keys each set a DialogResult and close the form. FrmKladblok_FormClosing
' turns that DialogResult, the edit permission and a comparison with the original text into a
' status. It stores that status with the final text in m_Result and raises Finished. Modal callers
' get m_Result back, while modeless callers get Nothing and must listen to Finished.
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton

Public Class FrmKladblok
#Region "AbstractDialogLogic"

    ''' <summary>
    ''' Original text, which FormClosing compares with the editor contents to choose between Changed
    ''' and Unchanged.
    ''' </summary>
    Dim m_TextBuffer As String = ""
    Dim m_AutoClose As Boolean = False

    ''' <summary>
    ''' Result handed back to modal callers; Status stays Cancelled and Text stays empty until
    ''' FormClosing fills both.
    ''' </summary>
    Public Class cKladblokResult
        Public Status As KLADBLOKSTATUS = KLADBLOKSTATUS.Cancelled
        Public Text As String = ""
    End Class
    Dim m_Result As New cKladblokResult
    Dim m_MagWijzigen As Boolean = True

    Public Enum KLADBLOKSTATUS
        Cancelled
        Changed
        Unchanged
    End Enum
    ''' <summary>
    ''' Sets the flags that FormClosing and the function-key setup read, so the form should be
    ''' opened through this method. When MagWijzigen is False, the editor is read-only and the
    ''' status is always Unchanged.
    ''' </summary>
    Public Function ShowKladblok(Title As String, Text As String, Optional Modal As Boolean = True, Optional AutoClose As Boolean = False, Optional MagWijzigen As Boolean = True) As cKladblokResult
        Me.Text = Title
        m_TextBuffer = Text
        m_AutoClose = AutoClose
        m_MagWijzigen = MagWijzigen
        reText.Text = Text
        If Not m_MagWijzigen Then
            reText.ReadOnly = True
            pnlNieuweRegelInfo.Visible = False

        Else
            reText.ReadOnly = False
            pnlNieuweRegelInfo.Visible = True

        End If
        Dim R As cKladblokResult
        ' ShowDialog blocks until FormClosing has filled m_Result, but Show returns at once, so a
        ' modeless caller only learns the outcome through Finished.
        If Modal Then
            ShowDialog(GlobalFunctions.GetGlobalParentForm)
            R = m_Result
        Else
            Show()
            R = Nothing
        End If

        Return R
    End Function
    Public Event Finished(Text As String, Status As KLADBLOKSTATUS)
    ''' <summary>
    ''' Every way of closing the form passes through here, so the status is decided in this one
    ''' place.
    ''' </summary>
    Private Sub FrmKladblok_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not m_MagWijzigen Then
            m_Result.Status = KLADBLOKSTATUS.Unchanged
        Else
            ' Abort comes from a plain Enter in the editor. If the text was edited, the user is
            ' asked whether to save: Yes gives Changed and No gives Cancelled.
            If Me.DialogResult = Windows.Forms.DialogResult.Abort Then
                If reText.Text <> m_TextBuffer Then
                    If EcMsgBox.Show("Wilt u de wijzigingen opslaan?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "", Nothing, False) = MsgBoxResult.Yes Then
                        m_Result.Status = KLADBLOKSTATUS.Changed
                    Else
                        m_Result.Status = KLADBLOKSTATUS.Cancelled
                    End If
                Else
                    m_Result.Status = KLADBLOKSTATUS.Unchanged
                End If
            ElseIf Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
                m_Result.Status = KLADBLOKSTATUS.Cancelled
            Else
                If reText.Text <> m_TextBuffer Then
                    m_Result.Status = KLADBLOKSTATUS.Changed
                Else
                    m_Result.Status = KLADBLOKSTATUS.Unchanged
                End If
            End If
        End If
        ' The text is copied for every status, Cancelled included, so callers must check Status
        ' before using it.
        m_Result.Text = reText.Text
        RaiseEvent Finished(m_Result.Text, m_Result.Status)
    End Sub

    Private Sub FrmKladblok_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub FrmKladblok_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        If m_AutoClose Then
            Return
        End If
    End Sub
    Private Sub FrmKladblok__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoets(FunctionKeys.F4_Terug, "Annuleren", True, True, control)
        ' The delete and save keys are offered only when editing is allowed, while F4 is always
        ' available.
        If m_MagWijzigen Then
            _SetFunctietoets(FunctionKeys.F5_Verwijder, "", True, True, control)
            _SetFunctietoets(FunctionKeys.F9_Opslaan, "", True, True, control)
        End If
    End Sub

    Private Sub FrmKladblok__FunctietoetsIngedrukt(functietoets As FunctionKeys, control As Control) Handles Me._FunctietoetsIngedrukt

        Select Case functietoets
            Case FunctionKeys.F4_Terug
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case FunctionKeys.F5_Verwijder
                If EcMsgBox.Show("Weet u zeker dat u deze memo wilt verwijderen?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Waarschuwing...", Nothing, False) = MsgBoxResult.Yes Then
                    ' Clearing the text before closing makes FormClosing see a difference, giving
                    ' Changed with an empty text. If the original text was already empty, the
                    ' result is Unchanged.
                    reText.Text = ""
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Case FunctionKeys.F9_Opslaan
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
    End Sub
    Private Sub FrmKladblok_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        reText.Focus()
    End Sub

    Private Sub reText_KeyDown(sender As Object, e As KeyEventArgs) Handles reText.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Handled stops the editor's own Enter processing, so a plain Enter closes the
                ' form instead of breaking the line. Shift+Enter inserts CRLF at the caret
                ' instead.
                e.Handled = True
                If e.Shift Then
                    Dim p As DevExpress.XtraRichEdit.API.Native.DocumentPosition = reText.Document.CaretPosition
                    reText.Document.InsertText(p, vbCrLf)
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                End If
        End Select
    End Sub



#End Region
End Class
