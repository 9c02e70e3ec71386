' A modal dialog where the user reviews a list of articles and a delivery method, then either
' orders them from a webshop directly or finishes the order in the webshop themselves (the
' indirect mode). Before the dialog is shown, Artikelen, Levermethoden and the two mode flags are
' set on it. When it appears, the Shown handler works out the active mode, and SetBestelmethode
' shapes the caption, the instruction text and which controls are visible. F10 orders, F11 only
' imports and Close cancels. DialogResult becomes OK only on a confirmed F10 or F11, and the close
' guard uses that to decide whether to ask for confirmation. The outcome is read back through each
' article's Bestellen flag, Levermethode, Opmerking and IndirectBestellenActief.
Imports DevExpress.Utils
Imports Prinevia.EasyCore.Types
Imports Prinevia.EasyCore.WinForms
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.EasyControls

Public Class mdlWebshopDirectBestellen
    Inherits EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region "Member variables"

    ''' <summary>
    ''' Starts as an empty list, so the loops in F10, F11 and SetBestelmethode have something to
    ''' iterate even if Artikelen is never assigned.
    ''' </summary>
    Private _Artikelen As New List(Of Artikel)
    Private _Levermethoden As List(Of Levermethode)
    ''' <summary>
    ''' True while the indirect flow is active. It is set by the Shown handler and by the radio
    ''' group, and SetBestelmethode reads it.
    ''' </summary>
    Private _IndirectBestellenActief As Boolean = False

#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()

        ' Defaults to Cancel, so any close that does not explicitly set OK counts as a
        ' cancellation and goes through the confirmation in the AllowClose handler.
        DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region "Properties"

    Public Property Kenteken() As String
        Get
            Return lblKenteken.Text
        End Get
        Set(value As String)
            lblKenteken.Text = value
        End Set
    End Property

    Public ReadOnly Property Levermethode As Levermethode
        Get
            ' Returns Nothing when the list is empty or no method has been chosen yet.
            Return DirectCast(lueLevermethode.EditValue, Levermethode)
        End Get
    End Property

    Public Property Opmerking() As String
        Get
            Return txtOpmerking.Text
        End Get
        Set(value As String)
            txtOpmerking.Text = value
        End Set
    End Property

    Public ReadOnly Property IndirectBestellenActief As Boolean
        Get
            Return _IndirectBestellenActief
        End Get
    End Property

    ''' <summary>
    ''' Indien TRUE, bestellen via deze modal (direct bestellen)
    ''' </summary>
    Public Property DirecteBestelModus As Boolean = True

    ''' <summary>
    ''' Indien TRUE, online bestellen
    ''' </summary>
    Public Property IndirecteBestelModus As Boolean = False

    Public Property Levermethoden As List(Of Levermethode)
        Get
            Return _Levermethoden
        End Get
        Set(value As List(Of Levermethode))
            _Levermethoden = value

            ' The delivery option group is hidden when there is nothing to choose from. Otherwise
            ' the dropdown height is capped at 10 rows: 3 methods give 3 rows, 25 give 10.
            If _Levermethoden Is Nothing OrElse _Levermethoden.Count = 0 Then
                cgcLeveroptie.Visible = False
            Else
                cgcLeveroptie.Visible = True

                If _Levermethoden.Count < 10 Then
                    lueLevermethode.Properties.DropDownRows = _Levermethoden.Count
                Else
                    lueLevermethode.Properties.DropDownRows = 10
                End If
            End If

            lueLevermethode.Properties.DataSource = _Levermethoden
            ' The null-conditional means assigning Nothing clears the selection instead of
            ' throwing. Otherwise the first method is preselected.
            lueLevermethode.EditValue = _Levermethoden?.FirstOrDefault()
        End Set
    End Property

    Public Property Artikelen() As List(Of Artikel)
        Get
            Return _Artikelen
        End Get
        Set(value As List(Of Artikel))
            _Artikelen = value

            ' Altijd op TRUE zetten
            If _Artikelen IsNot Nothing Then
                ' Every assigned article starts ticked for ordering, so the user removes articles
                ' rather than adds them.
                For Each artikel In _Artikelen
                    artikel.Bestellen = True
                Next
            End If

            ArtikelBindingSource.DataSource = _Artikelen
            ' Refreshes the grid so it shows the newly assigned list.
            ArtikelBindingSource.ResetBindings(False)
        End Set
    End Property

#End Region


#Region "Functietoetsen"

    ''' <summary>
    ''' Rebuilds the function-key bar. The F1 caption depends on whether the net price column is
    ''' visible, so this must run again after that column is toggled.
    ''' </summary>
    Private Sub mdlWebshopDirectBestellen__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.Close, "", True, False, control)

        _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.F10, "Bestellen", True, False, control)
        _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.F11, "Importeren", True, False, control)

        If colNettoprijs.Visible Then
            _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Geen netto", True, False, control)
        Else
            _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.F1, "Toon netto", True, False, control)
        End If
    End Sub

    Private Sub mdlWebshopDirectBestellen__FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F1
                colNettoprijs.Visible = Not colNettoprijs.Visible
                ' Re-raising updates the F1 caption to match the new column state, switching
                ' between "Geen netto" and "Toon netto".
                RaiseSetFunctietoetsenVoorControl(Me)

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.Close
                Close(False)

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F10
                ' Commits any pending cell edit, such as a checkbox just clicked, so the Bestellen
                ' flags are current before they are checked below.
                gvRegels.CloseEditor()
                gvRegels.UpdateCurrentRow()

                ' A delivery method is required only while its group is visible. In indirect mode
                ' the group is hidden, so this check is skipped. The next branch looks for at
                ' least one ticked article.
                If cgcLeveroptie.Visible AndAlso lueLevermethode.EditValue Is Nothing Then
                    EcMsgBox.Show("Er is nog geen levermethode gekozen.", MsgBoxStyle.Exclamation, "", Nothing, False)
                    lueLevermethode.Focus()
                    Exit Sub

                ElseIf _Artikelen.Where(Function(x) x.Bestellen).FirstOrDefault Is Nothing Then

                    ' With nothing ticked, the user is offered a cancellation. Answering No keeps
                    ' the dialog open without changes.
                    If EcMsgBox.Show("Geen artikelen geselecteerd om te bestellen._Wilt u de bestelling annuleren?",
                                     MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "", Nothing, False) = MsgBoxResult.Yes Then

                        DialogResult = DialogResult.Cancel
                        Close(False)
                    Else
                        ' Gebruiker wou toch niet sluiten
                        Exit Sub
                    End If
                Else
                    ' OK is set before Close so the AllowClose handler lets the dialog close
                    ' without asking.
                    DialogResult = DialogResult.OK
                    Close(False)
                End If

            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F11
                ' Import only: after confirmation, every article's Bestellen is cleared so none is
                ' ordered, while the list is still returned with OK.
                If EcMsgBox.Show("Weet u zeker dat u de artikelen alleen_wilt overnemen en niet wilt bestellen?",
                                     MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "", Nothing, False) = MsgBoxResult.Yes Then

                    For Each artikel In _Artikelen
                        artikel.Bestellen = False
                    Next

                    DialogResult = DialogResult.OK
                    Close(False)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Runs on every close attempt. Only closes without OK ask for confirmation, and any answer
    ''' other than Yes keeps the dialog open.
    ''' </summary>
    Private Sub mdlWebshopDirectBestellen__AllowClose(ByRef allow As Boolean) Handles Me._AllowClose
        If DialogResult <> DialogResult.OK Then

            If EcMsgBox.Show("Weet u zeker dat u het bestellen en_importeren wilt annuleren?",
                             MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "", Nothing, False) <> MsgBoxResult.Yes Then
                allow = False
            End If

        End If
    End Sub

#End Region

#Region "Shown"

    Private Sub mdlWebshopDirectBestellen__Shown() Handles Me._Shown

        ' The choice between methods is offered only when both modes are allowed, and it starts on
        ' direct ordering, where False means direct.
        If DirecteBestelModus AndAlso IndirecteBestelModus Then
            gcBestelmethode.Visible = True
            rgBestelmethode.EditValue = False
            _IndirectBestellenActief = False

        Else
            ' When only one mode is allowed, indirect is active exactly when IndirecteBestelModus
            ' is set. If both flags are False, the dialog falls back to direct mode.
            gcBestelmethode.Visible = False
            ' Als directe modus is uitgeschakeld, dan vertrouwen we erop dat de indirecte modus aan staat
            _IndirectBestellenActief = IndirecteBestelModus
        End If

        SetBestelmethode()
    End Sub

    ''' <summary>
    ''' Applies the active mode to the UI. It is called from Shown and whenever the radio group
    ''' changes, so both branches must set every control they touch.
    ''' </summary>
    Private Sub SetBestelmethode()

        If _IndirectBestellenActief Then
            Caption = "Indirect bestellen"
            Dim indirectInstructie As String = ""

            ' Adds a warning prefix when the webshop does not support direct ordering at all.
            If Not DirecteBestelModus Then
                indirectInstructie = String.Format("Deze webshop heeft geen ondersteuning voor automatisch bestellen!{0}{1}",
                                                   vbNewLine, vbNewLine)
            End If

            ' {0} is the optional warning, and {1} through {4} are line breaks.
            lblInstructie.Text = String.Format("{0}Nadat u op bestellen (F10) heeft gedrukt onderaan dit scherm,{1}dient u de bestelling ZELF door te voeren in de webshop.{2}" &
                                                    "{3}Alleen de hieronder getoonde artikelen worden overgenomen{4}als u na het bestellen de webshop afsluit.",
                                                   indirectInstructie, vbNewLine, vbNewLine, vbNewLine, vbNewLine)

            ' Indirect mode hides the delivery, reference and order-tick controls and the focus
            ' highlight, so the grid works as a read-only list.
            cgcLeveroptie.Visible = False
            cgcReferentie.Visible = False
            colBestellen.Visible = False
            gvRegels.OptionsSelection.EnableAppearanceFocusedCell = False
            gvRegels.OptionsSelection.EnableAppearanceFocusedRow = False

            ' Bestellen = True
            For Each artikel In _Artikelen
                ' The order tick cannot be edited in this mode, so every article is forced back to
                ' being ordered, undoing any unticking done in direct mode.
                artikel.Bestellen = True
            Next

        Else
            Caption = "Direct bestellen"

            lblInstructie.Text = String.Format("De geselecteerde artikelen worden direct besteld bij de{0}leverancier zonder tussenkomst van een bestelorder.{1}" &
                                                   "Na het bestellen worden alle (ook de niet aangevinkte){2}artikelen overgenomen naar de werkorder.", vbNewLine, vbNewLine, vbNewLine)

            ' Uses the same visibility rule as the Levermethoden setter, restoring the group that
            ' indirect mode may have hidden.
            If _Levermethoden Is Nothing OrElse _Levermethoden.Count = 0 Then
                cgcLeveroptie.Visible = False
            Else
                cgcLeveroptie.Visible = True
            End If

            cgcReferentie.Visible = True
            colBestellen.Visible = True
            gvRegels.OptionsSelection.EnableAppearanceFocusedCell = True
            gvRegels.OptionsSelection.EnableAppearanceFocusedRow = True

        End If
    End Sub

    Private Sub rgBestelmethode_EditValueChanged(sender As Object, e As EventArgs) Handles rgBestelmethode.EditValueChanged

        ' Any value that is not a Boolean, such as Nothing, falls back to direct mode.
        If TypeOf (rgBestelmethode.EditValue) Is Boolean Then
            _IndirectBestellenActief = CType(rgBestelmethode.EditValue, Boolean)
        Else
            _IndirectBestellenActief = False
        End If

        SetBestelmethode()
    End Sub

#End Region

End Class
