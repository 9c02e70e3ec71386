' Date-entry dialog: the caller sets the title, explanation, field label, starting date and
' optional bounds through properties, the user picks a date in the DevExpress date editor, and the
' caller then reads Veldwaarde and RealDialogResult. The form registers its function keys when its
' own _SetFunctietoetsenVoorControl event is raised, and key presses come back through
' _FunctietoetsIngedrukt. Confirming with F12 or Enter runs ValidateChildren, and the _ValidatieOK
' handler then closes the dialog. Cancelling with F4 or Escape sets both results to Cancel. The
' editor's bounds also decide which date shortcut keys appear.
#Region "Importerings Opdrachten"
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
#End Region

Public Class FrmDatumInvoerScherm
#Region "Declaraties"
    ''' <summary>
    ''' Kept apart from DialogResult. It starts as Cancel and becomes OK on any successful
    ''' validation, even when DialogResult is Cancel because the editor is empty. Callers can
    ''' therefore tell an accepted empty field from a real cancellation.
    ''' </summary>
    Private _RealDialogResult As DialogResult = DialogResult.Cancel
#End Region

#Region "Eigenschappen"
#Region "Scherm Ontwerp Eigenschappen."
    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "Datum invoer...")>
    Public Property Titel As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property
    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "Scherm uitleg" & vbCrLf & "en informatie."), Editor(GetType(MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Omschrijving As String
        Get
            Return LblOmschrijving.Text
        End Get
        Set(value As String)
            ' A literal backslash-n pair and every underscore both become line breaks, so designer
            ' strings can carry breaks. Visibility is judged on the raw value, which hides the
            ' label for blank or whitespace-only text.
            LblOmschrijving.Text = value.Replace("\n", vbCrLf).Replace("_", vbCrLf)
            LblOmschrijving.Visible = value.Trim <> ""
        End Set
    End Property
    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "Tekst")>
    Public Property Veldomschrijving As String
        Get
            Return lblVeldnaam.Text
        End Get
        Set(value As String)
            lblVeldnaam.Text = value
        End Set
    End Property
    <ParenthesizePropertyName(True)>
    Public Property Veldwaarde As Date
        Get
            ' An empty editor yields Nothing, which for a Date is Date.MinValue. That is the same
            ' value the bound checks below treat as unset.
            If deWaarde.EditValue Is Nothing Then Return Nothing
            Return CDate(deWaarde.EditValue)
        End Get
        Set(value As Date)
            deWaarde.EditValue = value
        End Set
    End Property
    <ParenthesizePropertyName(True), DefaultValue(GetType(Date), Nothing)>
    Public Property MaxDatum As Date
        Get
            ' The bounds are stored on the editor's own properties, and the date shortcut keys
            ' read them back from there.
            Return deWaarde.Properties.MaxValue
        End Get
        Set(value As Date)
            deWaarde.Properties.MaxValue = value
        End Set
    End Property
    <ParenthesizePropertyName(True), DefaultValue(GetType(Date), Nothing)>
    Public Property MinDatum As Date
        Get
            Return deWaarde.Properties.MinValue
        End Get
        Set(value As Date)
            deWaarde.Properties.MinValue = value
        End Set
    End Property

#End Region
    Public ReadOnly Property RealDialogResult As DialogResult
        Get
            Return _RealDialogResult
        End Get
    End Property
#End Region

#Region "Afhandeling Functietoetsen en Validatie"
    Private Sub FrmDatumInvoerScherm__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
        ' Nothing is Date.MinValue here, so F1 is offered only when a minimum is set. Its caption
        ' shows the date as day-month-four-digit-year.
        If MinDatum <> Nothing Then
            _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, String.Format("{0:dd-MM-yyyy}", MinDatum), True, False, Nothing)
        End If
        ' Without a maximum, MaxDatum equals Nothing (Date.MinValue); F2 is offered only when a maximum is set.
        If MaxDatum <> Nothing Then
            _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F2, String.Format("{0:dd-MM-yyyy}", MaxDatum), True, False, Nothing)
        End If
        ' Cancel and Ok are registered whatever the bounds are.
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub
    Private Sub FrmDatumInvoerScherm__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F1
                ' Only moves the editor to the bound; the dialog stays open until it is confirmed.
                Veldwaarde = MinDatum
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F2
                Veldwaarde = MaxDatum
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
                ' Setting DialogResult closes a form shown with ShowDialog.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                _RealDialogResult = Windows.Forms.DialogResult.Cancel
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
                ' Only starts validation. Closing happens in the _ValidatieOK handler once
                ' validation passes.
                Me.ValidateChildren()
            Case Else

        End Select
    End Sub
    Private Sub FrmDatumInvoerScherm__ValidatieOK(control As Control, e As EventArgs) Handles Me._ValidatieOK
        ' An empty editor still closes the dialog, but with DialogResult Cancel.
        If deWaarde.EditValue IsNot Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        _RealDialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub deWaarde_KeyDown(sender As Object, e As KeyEventArgs) Handles deWaarde.KeyDown
        Select Case e.KeyCode
            ' Enter and Escape mirror F12 and F4, so keyboard entry gives the same outcomes as the
            ' function keys.
            Case Keys.Enter
                Me.ValidateChildren()
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                _RealDialogResult = Windows.Forms.DialogResult.Cancel
            Case Else
        End Select
    End Sub
#End Region

    Public Sub New()
        Me.InitializeComponent()
    End Sub
End Class
