''' <summary>
''' Hosts a UcBaseFunctionkeysDevX control as a dialog. It copies the control's caption and image
''' into the form, sets GebruikExternFKeyControl to False, and adds the control. It closes with
''' whatever result the control reports through _CloseWithResult.
''' </summary>
Public Class frmDlgOnderhoudsModule

    Private WithEvents m_control As UcBaseFunctionkeysDevX

    Public Sub New(control As UcBaseFunctionkeysDevX)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not control.Caption Is Nothing AndAlso control.Caption <> "" Then
            Me.Text = control.Caption
        End If

        If Not control.CaptionImage Is Nothing Then
            Me.Icon = FrmShowUcFunctionKeys.IconFromImage(control.CaptionImage)
        End If

        control.GebruikExternFKeyControl = False
        control.Padding = New System.Windows.Forms.Padding(2)
        m_control = control
        Me.Controls.Add(control)


    End Sub

    Private Sub CloseWithResult(ByRef control As UcBaseFunctionkeysDevX, ByVal dialogResult As DialogResult) Handles m_control._CloseWithResult
        Me.DialogResult = dialogResult
    End Sub

    Private Sub frmDlgOnderhoudsModule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close attempt, including by the user, is cancelled while AllowClose returns False.
        e.Cancel = Not m_control.AllowClose()
    End Sub

End Class
