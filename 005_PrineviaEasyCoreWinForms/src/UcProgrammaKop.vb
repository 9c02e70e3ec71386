' A WinForms header control that shows session and branch labels, a logo and a two-colour panel
' background, and passes its button clicks to the host as events. Setting UpdateInfo shows the
' download button with a super tooltip. It also starts a background worker that flashes the
' button's image for about a minute, and lets VisibleChanged and Resize pop that tooltip up.
' Setting Meldingen keeps only active notices, rebuilds the notice button's tooltip when the first
' notice or the count changes, and opens or refreshes a notices dialog through ShowMeldingen. A
' handle-created flag tells the worker whether it may still marshal its final image reset onto the
' UI thread.
Imports Prinevia.EasyCore
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports System.Threading
Imports System.ComponentModel
Imports DevExpress.Utils

Public Class UcProgrammaKop
    ''' <summary>
    ''' Kept by the HandleCreated and HandleDestroyed handlers; the flash worker reads it from its
    ''' background thread before its final Invoke.
    ''' </summary>
    Dim _HandleCreated As Boolean = False
    ''' <summary>
    ''' Records when the download tooltip last popped up. MinValue means it has not popped up since
    ''' UpdateInfo last got a value, so the next VisibleChanged or Resize shows it.
    ''' </summary>
    Private _UpdateTooltipShown As Date = DateTime.MinValue

    ''' <summary>
    ''' Raised only by the matching button click handlers; the control itself does nothing else on
    ''' these clicks.
    ''' </summary>
    Public Event ShowInformation()
    Public Event ShowDownload()

    Public Event ShowEWSupport()

    <System.ComponentModel.ParenthesizePropertyName(True), System.ComponentModel.DefaultValue(GetType(String), "[Sessie]")>
    Public Property Sessie As String
        Get
            ' There is no backing field: the label is the storage, so reading returns whatever the
            ' label currently shows.
            Return lblSessie.Text
        End Get
        Set(ByVal value As String)
            lblSessie.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True), System.ComponentModel.DefaultValue(GetType(String), "Filiaalnaam")>
    Public Property Filiaalnaam As String
        Get
            Return lblFiliaal.Text
        End Get
        Set(ByVal value As String)
            lblFiliaal.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Logo As Image
        Get
            Return PictureBox1.Image
        End Get
        Set(ByVal value As Image)
            PictureBox1.Image = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Achtergrondkleur1 As Color
        Get
            ' Achtergrondkleur1 and 2 map to the panel appearance's BackColor and BackColor2, the
            ' two ends of its background gradient.
            Return PanelControl1.Appearance.BackColor
        End Get
        Set(ByVal value As Color)
            PanelControl1.Appearance.BackColor = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property Achtergrondkleur2 As Color
        Get
            Return PanelControl1.Appearance.BackColor2
        End Get
        Set(ByVal value As Color)
            PanelControl1.Appearance.BackColor2 = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ShowInfoButton As Boolean
        Get
            Return btnInformation.Visible
        End Get
        Set(value As Boolean)
            btnInformation.Visible = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public WriteOnly Property UpdateInfo As SuperToolTipSetupArgs
        Set(ByVal value As SuperToolTipSetupArgs)
            ' Nothing hides the button and drops its tooltip, but a flashing worker that is
            ' already running is not stopped.
            If value Is Nothing Then
                btnDownload.Visible = False
                btnDownload.ResetSuperTip()
            Else
                ' Resetting to MinValue re-arms the automatic tooltip pop-up for the next
                ' VisibleChanged or Resize.
                _UpdateTooltipShown = DateTime.MinValue
                ' A BackgroundWorker throws if it is started while busy, so a second update during
                ' the flashing minute just keeps the current run.
                If Not bwUpdateFlash.IsBusy Then bwUpdateFlash.RunWorkerAsync()
                btnDownload.SuperTip = New DevExpress.Utils.SuperToolTip
                btnDownload.SuperTip.Setup(value)
                btnDownload.Visible = True
            End If
        End Set
    End Property

    Private _Meldingen As New List(Of EcMelding)
    Public Property Meldingen As List(Of EcMelding)
        Get
            Return _Meldingen
        End Get

        Set(value As List(Of EcMelding))

            ' Sla alleen de meldingen op die actief zijn
            If value IsNot Nothing Then
                ' The stored list is a new filtered list, so the getter never returns the caller's
                ' list, and later changes to that list are not seen.
                _Meldingen = value.Where(Function(x) x.Actief).ToList

                If _Meldingen IsNot Nothing AndAlso _Meldingen.Count > 0 Then
                    Dim melding = _Meldingen(0)

                    ' Static locals in an instance member keep their values per control instance
                    ' across setter calls. Nothing for a Date is Date.MinValue.
                    Static vorigeTijdstip As Date = Nothing
                    Static idxVorigeMelding As Integer = -1

                    ' Rebuilds only on change. For example, a first call with 2 active notices
                    ' compares -1 with 2 and rebuilds; a later call with the same 2 and the same
                    ' first timestamp skips the tooltip and dialog and only keeps the button
                    ' visible.
                    If idxVorigeMelding <> _Meldingen.Count OrElse vorigeTijdstip <> melding.Tijdstip Then
                        vorigeTijdstip = melding.Tijdstip
                        idxVorigeMelding = _Meldingen.Count

                        ' Steek de tooltip van de knop gelijk representerend voor alle waarschuwingen

                        Dim superTooltipSetup As New SuperToolTipSetupArgs
                        superTooltipSetup.AllowHtmlText = DefaultBoolean.[False] ' Bij HtmlText is de rand kleur rood, dat vind ik niet zo fraai.
                        superTooltipSetup.ShowFooterSeparator = True
                        ' The title shows the first notice's time as day-month-year on a 24-hour
                        ' clock, then its title.
                        superTooltipSetup.Title.Text = String.Format("{0:dd-MM-yyyy HH:mm}: {1}", melding.Tijdstip, melding.Titel)

                        ' The icon follows the first notice's kind; any kind other than Info or
                        ' Waarschuwing gets the logo.
                        Select Case melding.Soort
                            Case EcMelding.MeldingSoort.Info
                                superTooltipSetup.Title.ImageOptions.Image = My.Resources.Icons.information2_16x16

                            Case EcMelding.MeldingSoort.Waarschuwing
                                superTooltipSetup.Title.ImageOptions.Image = My.Resources.Icons.sign_warning_16x16

                            Case Else
                                superTooltipSetup.Title.ImageOptions.Image = My.Resources.Icons.logo_16x16
                        End Select

                        superTooltipSetup.Contents.Text = melding.Omschrijving

                        btnMelding.SuperTip = New SuperToolTip()
                        btnMelding.SuperTip.FixedTooltipWidth = False
                        ' The width grows with the text up to 500 pixels instead of staying fixed.
                        btnMelding.SuperTip.MaxWidth = 500
                        btnMelding.SuperTip.Setup(superTooltipSetup)
                        ' Pops the new tooltip up at once, so a changed notice is seen without
                        ' hovering.
                        ToolTipController1.ShowHint(New DevExpress.Utils.ToolTipControllerShowEventArgs() With {.SuperTip = btnMelding.SuperTip, .ToolTipType = DevExpress.Utils.ToolTipType.SuperTip}, btnMelding)

                        ' Toon de meldingen als een waarschuwing er 1 bij is
                        ShowMeldingen(updateOnly:=(melding.Soort <> EcMelding.MeldingSoort.Waarschuwing))
                    End If

                    btnMelding.Visible = True
                Else
                    btnMelding.Visible = False

                    ' Toon de meldingen
                    ShowMeldingen(updateOnly:=True)
                End If
            Else
                ' Nothing is stored as an empty list, so the getter never returns Nothing.
                _Meldingen = New List(Of EcMelding)

                btnMelding.Visible = False

                ' Toon de meldingen
                ShowMeldingen(updateOnly:=True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' With updateOnly it only pushes the current list into an open dialog. Otherwise it opens the
    ''' dialog when there are notices, or falls back to update-only when there are none. Every
    ''' exception is swallowed.
    ''' </summary>
    Private Sub ShowMeldingen(Optional updateOnly As Boolean = False)
        ' Set from creation until ShowModuleDialog returns; a call in between reuses it instead of
        ' building a second dialog.
        Static frmMeldingen As mdlMeldingen = Nothing

        Try
            If updateOnly Then
                ' Update de inhoud van de functiekeys als de functiekeys er al waren
                If frmMeldingen IsNot Nothing Then
                    frmMeldingen.Meldingen = _Meldingen

                End If

            Else
                ' Geef de meldingen als de melding veranderd is, eerst jouw melding daarna die waar je naar kijkt wordt leeg
                If _Meldingen IsNot Nothing AndAlso _Meldingen.Count > 0 Then
                    Dim wasNothing As Boolean = False

                    If frmMeldingen Is Nothing Then
                        frmMeldingen = New mdlMeldingen
                        wasNothing = True
                    End If

                    ' Kopieer de informatie naar de nieuwe uc die overblijft
                    frmMeldingen.Meldingen = _Meldingen

                    If wasNothing Then
                        Try
                            FrmShowUcFunctionKeys.ShowModuleDialog(frmMeldingen, FormBorderStyle.Sizable, True, FormStartPosition.CenterParent, False, Me, False)
                        Catch ex As Exception
                            ' Negeer fouten
                        Finally
                            ' The reference is cleared whether the call returns or throws, so the
                            ' next full request builds a fresh dialog.
                            frmMeldingen = Nothing

                        End Try
                    End If

                Else
                    ' With no notices left, this behaves as update-only, which refreshes an open
                    ' dialog with the empty list.
                    ShowMeldingen(True)

                End If
            End If

        Catch ex As Exception
            ' negeer alle fouten
        End Try
    End Sub

    Private Sub btnInformation_Click(sender As Object, e As System.EventArgs) Handles btnInformation.Click
        RaiseEvent ShowInformation()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As System.EventArgs) Handles btnDownload.Click
        RaiseEvent ShowDownload()
    End Sub

    Private Sub btnEWSupport_Click(sender As Object, e As EventArgs) Handles btnEWSupport.Click
        RaiseEvent ShowEWSupport()
    End Sub

    Private Sub UcProgrammaKop_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If GlobalFunctions.IsDesignMode() Then Return

        ' TimeSpan.TotalSeconds is the whole gap, so a gap of 3 s passes this test and a gap of
        ' 63 s does not.
        If _UpdateTooltipShown = DateTime.MinValue OrElse (Now - _UpdateTooltipShown).TotalSeconds <= 5 Then
            ' Each showing restarts the 5-second window, so events arriving within 5 s of each
            ' other keep showing it. After a longer gap it stays hidden until UpdateInfo re-arms
            ' it.
            _UpdateTooltipShown = Now
            ToolTipController1.ShowHint(New DevExpress.Utils.ToolTipControllerShowEventArgs() With {.SuperTip = btnDownload.SuperTip, .ToolTipType = ToolTipType.SuperTip}, btnDownload)
        End If
    End Sub

    Private Sub UcProgrammaKop_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If GlobalFunctions.IsDesignMode() Then Return

        ' Same rule as VisibleChanged, sharing the same timestamp.
        If _UpdateTooltipShown = DateTime.MinValue OrElse (Now - _UpdateTooltipShown).TotalSeconds <= 5 Then
            _UpdateTooltipShown = Now
            ToolTipController1.ShowHint(New DevExpress.Utils.ToolTipControllerShowEventArgs() With {.SuperTip = btnDownload.SuperTip, .ToolTipType = ToolTipType.SuperTip}, btnDownload)
        End If
    End Sub

    Private Sub bwUpdateFlash_DoWork(sender As Object, e As DoWorkEventArgs) Handles bwUpdateFlash.DoWork
        ' Laat de download-button knipperen

        For i = 0 To 59
            ' The loop runs 60 one-second steps, about a minute. Steps with no created parent form
            ' change nothing but still sleep.
            If ParentForm IsNot Nothing AndAlso ParentForm.Created Then
                ' Even steps show red and odd steps green, e.g. i = 0 red, 1 green, 58 red, 59
                ' green.
                If i Mod 2 = 0 Then
                    ' DoWork runs on a pool thread, so the image change is marshalled to the UI
                    ' thread with Invoke.
                    If btnDownload.InvokeRequired Then
                        Invoke(New System.Action(Sub() btnDownload.Image = My.Resources.download_red_24x24))
                    Else
                        btnDownload.Image = My.Resources.download_red_24x24
                    End If
                Else
                    If btnDownload.InvokeRequired Then
                        Invoke(New System.Action(Sub() btnDownload.Image = My.Resources.download_green_24x24))
                    Else
                        btnDownload.Image = My.Resources.download_green_24x24
                    End If
                End If
            End If

            Thread.Sleep(1000)

        Next

        ' Reset de knop naar niet knipperen

        If btnDownload.Visible AndAlso _HandleCreated Then
            ' The normal image is restored only if the button is still visible and the control
            ' still has a handle, which Invoke needs in order to marshal.
            If btnDownload.InvokeRequired Then
                Invoke(New System.Action(Sub()
                                             ' Handle = Nothing compares the window handle with
                                             ' IntPtr.Zero.
                                             If Not Handle = Nothing Then btnDownload.Image = My.Resources.download_24x24
                                         End Sub))

            Else
                If Not Handle = Nothing Then btnDownload.Image = My.Resources.download_24x24

            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the host show or hide the support button at run time.
    ''' </summary>
    Public Sub ToonEWSupportKnop(visible As Boolean)
        btnEWSupport.Visible = visible
    End Sub

    Private Sub UcProgrammaKop_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated
        _HandleCreated = True
    End Sub

    Private Sub UcProgrammaKop_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        _HandleCreated = False
    End Sub

    Private Sub btnMelding_Click(sender As Object, e As EventArgs) Handles btnMelding.Click
        ' A click asks for the full dialog rather than an update-only refresh.
        ShowMeldingen()
    End Sub
End Class
