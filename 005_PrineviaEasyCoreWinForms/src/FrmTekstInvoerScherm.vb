''' <summary>
''' A dialog that asks for one text value and reports whether the user confirmed it. Callers
''' configure it through properties that forward to the caption, the labels and the txtWaarde
''' editor, then read Veldtekst or Veldwaarde afterwards. F12 or Enter start child validation, and
''' the _ValidatieOK handler then sets DialogResult; F4 or Escape cancel. RealDialogResult tracks
''' the user's choice separately from DialogResult, because an empty entry with MagLeeg off closes
''' as Cancel while RealDialogResult still reads OK.
''' </summary>
Public Class FrmTekstInvoerScherm
#Region "Properties"
    ''' <summary>
    ''' ParenthesizePropertyName shows the name in parentheses in the designer's property grid,
    ''' sorting it near the top; DefaultValue stops the designer from serializing a value equal to
    ''' it.
    ''' </summary>
    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Tekst invoer...")>
    Public Property Titel() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            ' The caption is the form's own Text, so it appears in the title bar.
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' When False, confirming an empty or whitespace-only entry sets DialogResult to Cancel in the
    ''' _ValidatieOK handler.
    ''' </summary>
    Public Property MagLeeg As Boolean = False

    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Scherm uitleg" & vbCrLf & "en informatie.")>
    Public Property Omschrijving() As String
        Get
            Return Me.LblOmschrijving.Text
        End Get
        Set(ByVal value As String)
            ' Both the two-character sequence \n and every underscore become line breaks, so
            ' "Regel een_Regel twee" shows on two lines; the getter returns the converted text,
            ' not the value that was set.
            Me.LblOmschrijving.Text = value.Replace("\n", vbCrLf).Replace("_", vbCrLf)
            ' The label is hidden for a blank description, judged on the raw value before the
            ' replacements.
            Me.LblOmschrijving.Visible = (value.Trim <> "")
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Tekst")>
    Public Property Veldomschrijving() As String
        Get
            Return Me.lblVeldnaam.Text
        End Get
        Set(ByVal value As String)
            Me.lblVeldnaam.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "")>
    Public Property Veldnaam As String
        Get
            Return Me.txtWaarde.ConstantsColumn
        End Get
        Set(ByVal value As String)
            Me.txtWaarde.ConstantsColumn = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "")>
    Public Property Veldtekst As String
        Get
            ' Trimmed on read, so leading and trailing spaces never reach the caller; the setter
            ' stores its value untrimmed.
            Return Me.txtWaarde.Text.Trim
        End Get
        Set(ByVal value As String)
            Me.txtWaarde.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Veldwaarde As Object
        Get
            Return Me.txtWaarde.EditValue
        End Get
        Set(ByVal value As Object)
            Me.txtWaarde.EditValue = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(Boolean), "false")>
    Public Property IsWachtwoord As Boolean
        Get
            Return Me.txtWaarde.Properties.UseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            Me.txtWaarde.Properties.UseSystemPasswordChar = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(Integer), "0")>
    Public Property MaxLengte As Integer
        Get
            Return Me.txtWaarde.MaxLength
        End Get
        Set(ByVal value As Integer)
            Me.txtWaarde.MaxLength = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "")>
    Public Property FilterString As String
        Get
            Return Me.txtWaarde.FilterString
        End Get
        Set(ByVal value As String)
            Me.txtWaarde.FilterString = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(UcBaseConstantsController), "Nothing")>
    Public Property ConstantsController As UcBaseConstantsController
        Get
            Return Me.txtWaarde.ConstantsController
        End Get
        Set(ByVal value As UcBaseConstantsController)
            Me.txtWaarde.ConstantsController = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Cancel, so a form closed without any of the handlers below running reports a
    ''' cancel.
    ''' </summary>
    Private _RealDialogResult As DialogResult = DialogResult.Cancel

    Public ReadOnly Property RealDialogResult() As DialogResult
        Get
            Return Me._RealDialogResult
        End Get
    End Property
#End Region


#Region "Events"
    Private Sub FrmTekstInvoerScherm__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
        ' Registers F4 as cancel and F12 as confirm with their captions; the key handler below
        ' reacts to these same two keys.
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub

    Private Sub FrmTekstInvoerScherm__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
                Me.DialogResult = DialogResult.Cancel
                Me._RealDialogResult = DialogResult.Cancel
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
                ' Only validation is started here; the result is set by the _ValidatieOK handler,
                ' not in this branch.
                Me.ValidateChildren()
        End Select
    End Sub

    Private Sub FrmTekstInvoerScherm__ValidatieOK(control As Control, e As EventArgs) Handles Me._ValidatieOK
        ' Example: with MagLeeg False and the text "   ", the trim gives "", so DialogResult
        ' becomes Cancel.
        If MagLeeg OrElse Me.txtWaarde.Text.Trim <> "" Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
        ' Set to OK in both branches, so a caller can tell a confirmed empty entry from a real
        ' cancel, which DialogResult alone doesn't show.
        Me._RealDialogResult = DialogResult.OK
    End Sub

    Private Sub txtWaarde_KeyDown(sender As Object, e As KeyEventArgs) Handles txtWaarde.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                ' Enter confirms the same way as F12.
                Me.ValidateChildren()
            Case Keys.Escape
                ' Escape mirrors F4, setting both results to Cancel.
                Me.DialogResult = DialogResult.Cancel
                Me._RealDialogResult = DialogResult.Cancel
        End Select
    End Sub
#End Region

End Class
