''' <summary>
''' Dialog for picking an image: Titel maps to the form caption, while the image list and the
''' selection pass straight through to UcImageSelector1. Function keys drive the dialog: F1
''' previews, F4 cancels, F12 confirms, and when ToonToevoegen is on, F7 and F8 raise Toevoegen for
''' the caller to handle. Key labels and enabled states are set by the key setup handler, which runs
''' again on every selection change.
''' </summary>
Public Class FrmAfbeeldingSelectie

#Region " Eigenschappen "

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Tekst invoer...")>
    Public Property Titel As String
        Get
            Return Text
        End Get
        Set(value As String)
            Text = value
        End Set
    End Property

    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.ParenthesizePropertyName(True)>
    <System.ComponentModel.DefaultValue(GetType(String), "Scherm uitleg" & vbNewLine & "en informatie.")>
    Public Property Omschrijving As String
        Get
            Return LblOmschrijving.Text
        End Get
        Set(value As String)
            ' VB strings do not treat backslashes as escapes, so both the literal two-character
            ' sequence \n and each underscore become line breaks; for example, "Regel1_Regel2"
            ' shows on two lines.
            LblOmschrijving.Text = value.Replace("\n", vbNewLine).Replace("_", vbNewLine)
            ' Hides the label when the given text is empty or only whitespace.
            LblOmschrijving.Visible = If(value.Trim() = "", False, True)
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Afbeeldingen() As List(Of ucImageSelectorImage)
        Get
            Return UcImageSelector1.GetImages()
        End Get
        Set(value As List(Of ucImageSelectorImage))
            UcImageSelector1.SetImages(value)
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property GeselecteerdeAfbeelding() As ucImageSelectorImage
        Get
            Return UcImageSelector1.SelectedImage
        End Get
        Set(value As ucImageSelectorImage)
            UcImageSelector1.SelectedImage = value
        End Set
    End Property

    ''' <summary>
    ''' Read only when the function keys are set up, so changing it does not update the keys until
    ''' that setup runs again.
    ''' </summary>
    Private fToonToevoegen As Boolean = False
    Public Property ToonToevoegen() As Boolean
        Get
            Return fToonToevoegen
        End Get
        Set(value As Boolean)
            If value = fToonToevoegen Then
                Exit Property
            End If
            fToonToevoegen = value
        End Set
    End Property

#End Region

#Region " Constructor "

    Public Sub New()
        InitializeComponent()

        UcImageSelector1.ReadOnly = True
        UcImageSelector1.ShowCheckboxes = True
    End Sub

#End Region

#Region "Events"

    Private Sub FrmAfbeeldingSelectie__FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As System.Windows.Forms.Control) Handles MyBase._FunctietoetsIngedrukt

        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F1
                UcImageSelector1.ShowSelectedImage()
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
                ' Setting DialogResult closes a modally shown form; F4 closes it as Cancel and F12
                ' as OK.
                DialogResult = DialogResult.Cancel
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F7_Onderhoud
                ' F7 does nothing unless adding is on; with a selection it passes the image's ID,
                ' otherwise Nothing, which reaches the Integer parameter as 0.
                If Not ToonToevoegen Then
                    Exit Sub
                ElseIf GeselecteerdeAfbeelding IsNot Nothing Then
                    RaiseEvent Toevoegen(GeselecteerdeAfbeelding.ID)
                Else
                    RaiseEvent Toevoegen(Nothing)
                End If
            ' F8 always passes Nothing, so handlers receive 0.
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F8
                If Not ToonToevoegen Then
                    Exit Sub
                End If
                RaiseEvent Toevoegen(Nothing)
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
                DialogResult = DialogResult.OK
        End Select

    End Sub

    Private Sub txtWaarde_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                ValidateChildren()
            Case Keys.Escape
                DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub FrmAfbeeldingSelectie__SetFunctietoetsenVoorControl(ByVal control As Control) Handles MyBase._SetFunctietoetsenVoorControl
        ' F7 and F8 are registered only when fToonToevoegen is True, and F7 is enabled only while
        ' an image is selected.
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Voorbeeld", True, False, Nothing)
        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)

        If fToonToevoegen = True Then
            _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F7_Onderhoud, "Onderhoud", (ToonToevoegen AndAlso GeselecteerdeAfbeelding IsNot Nothing), False, Nothing)
            _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F8, "Toevoegen", ToonToevoegen, False, Nothing)
        End If

        _SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub

    Private Sub UcImageSelector1__SelectedImageChanged(selectedImage As ucImageSelectorImage) Handles UcImageSelector1._SelectedImageChanged
        ' Re-runs the key setup on each selection change so that F7's enabled state follows the
        ' current selection.
        FrmAfbeeldingSelectie__SetFunctietoetsenVoorControl(UcImageSelector1)
    End Sub

    ''' <summary>
    ''' Handlers receive the selected image ID from F7, or 0 from F8 or from F7 when nothing is
    ''' selected.
    ''' </summary>
    Public Event Toevoegen(ByVal id As Integer)


#End Region


End Class
