' Extends the DevExpress XtraTabControl for pages that each host a single ucBaseFunctionkeysDevX
' module. Such pages take their text and image from the module, either when built through
' CreateModuleTabPage, when refreshed by UpdateTabPages, or when the module is added to a page at
' run time. On every page switch, focus moves into the new page and the module's Shown handling is
' raised again. Focus-related work is skipped in design mode, and gaining focus is reported to
' FunctionKeysManager as the other EasyControls do.
Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components
Imports Prinevia.QuickORM.Logging

Namespace EasyControls
''' <summary>
''' XtraTabControl geėrfd
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.ToolboxItem(True)>
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraTab.XtraTabControl))>
Public Class TabControl

    Inherits DevExpress.XtraTab.XtraTabControl

#Region "Properties"

    Private m_controlGroupController As ucControlGroupController = Nothing

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return (Me.m_controlGroupController)
        End Get

        Set

            ' Nothing only detaches, a new controller detaches the old and attaches this control,
            ' and reassigning the same controller is a no-op apart from the field write.
            If (Value Is Nothing) Then
                If (Not (Me.m_controlGroupController) Is Nothing) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
            Else
                If (Not (Me.m_controlGroupController) Is Nothing) AndAlso (Not (Me.m_controlGroupController) Is Value) Then
                    Me.m_controlGroupController.Remove(Me)
                End If
                If (Not (Me.m_controlGroupController) Is Value) Then Value.Add(Me)
            End If

            Me.m_controlGroupController = Value
        End Set
    End Property


#End Region

#Region "XtraTabControl"
    ''' <summary>
    ''' Vervangt egeschafte van tabpages van de ucDevX-user-controls
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateTabPages()

        If GlobalFunctions.IsDesignMode Then Exit Sub

        For Each tabPage As DevExpress.XtraTab.XtraTabPage In TabPages

            ' Only pages whose sole child is a module are touched; an empty or Nothing caption
            ' keeps the page text, and a Nothing image keeps the page image.
            If tabPage.Controls.Count = 1 AndAlso TypeOf tabPage.Controls(0) Is ucBaseFunctionkeysDevX Then

                Dim ucDevX = CType(tabPage.Controls(0), ucBaseFunctionkeysDevX)

                ' Vervang Naam van de Tab
                If ucDevX.Caption IsNot Nothing AndAlso ucDevX.Caption <> "" Then
                    tabPage.Text = ucDevX.Caption
                End If

                ' Vervang Icon van de Tab
                If ucDevX.CaptionImage IsNot Nothing Then
                    tabPage.Image = ucDevX.CaptionImage
                End If

            End If

        Next

    End Sub

    Public Sub FocusSelectedTabPage()

        If GlobalFunctions.IsDesignMode Then Exit Sub

        ' Zet de focus op de eerste user-control van de geselecteerde tabpage
        Dim tabPage As DevExpress.XtraTab.XtraTabPage = Me.SelectedTabPage

        ' Unlike UpdateTabPages, extra controls after the module are allowed here; pages without a
        ' module as first child are left unfocused.
        If tabPage IsNot Nothing AndAlso tabPage.Controls.Count >= 1 AndAlso TypeOf tabPage.Controls(0) Is ucBaseFunctionkeysDevX Then

            GlobalFunctions.SelectNextControlEx(tabPage, True, True)

        End If

    End Sub

    Public Sub FocusTabPage(ByVal tabPage As DevExpress.XtraTab.XtraTabPage)

        If GlobalFunctions.IsDesignMode Then Exit Sub

        ' Zet de focus op de eerste user-control van de geselecteerde tabpage
        Me.SelectedTabPage = tabPage
        ' Assigning SelectedTabPage can already move focus through OnSelectedPageChanged when the
        ' page changes; this call also focuses when the page was already selected.
        FocusSelectedTabPage()

    End Sub

    Protected Overloads Overrides Sub OnSelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.ViewInfo.ViewInfoTabPageChangedEventArgs)

        ' The base runs first so SelectedTabPage already points at the new page and the base
        ' handling completes before focus is moved.
        MyBase.OnSelectedPageChanged(sender, e)

        If GlobalFunctions.IsDesignMode Then Exit Sub

        Dim tabPage As DevExpress.XtraTab.XtraTabPage = Me.SelectedTabPage

        If tabPage IsNot Nothing AndAlso tabPage.Controls.Count > 0 Then

            Dim ucBase As ucBaseFunctionkeysDevX = Nothing
            If TypeOf tabPage?.Controls(0) Is ucBaseFunctionkeysDevX Then
                ucBase = CType(tabPage.Controls(0), ucBaseFunctionkeysDevX)
            End If

            ' Focus goes to the module's last active editor if there is one, else its active
            ' control, else the form's active control; a control that cannot take focus or has no
            ' tab stop makes SelectNextControlEx start from it instead.
            If ucBase IsNot Nothing Then
                If ucBase.LastActiveEditor IsNot Nothing Then
                    If ucBase.LastActiveEditor.CanFocus AndAlso ucBase.LastActiveEditor.TabStop Then
                        ucBase.LastActiveEditor.Focus()
                    Else
                        GlobalFunctions.SelectNextControlEx(ucBase.LastActiveEditor, True, True)
                    End If
                ElseIf ucBase.ActiveControl IsNot Nothing Then
                    If ucBase.ActiveControl.CanFocus AndAlso ucBase.ActiveControl.TabStop Then
                        ucBase.ActiveControl.Focus()
                    Else
                        GlobalFunctions.SelectNextControlEx(ucBase.ActiveControl, True, True)
                    End If
                Else
                    ' Focus editor
                    Dim frm As System.Windows.Forms.Form = GlobalFunctions.GetParentForm(Me)
                    If frm IsNot Nothing Then
                        If frm.ActiveControl IsNot Nothing Then
                            If frm.ActiveControl.TabStop Then
                                frm.ActiveControl.Focus()
                            End If
                        End If
                    End If
                End If

                ' Behandel de Shown-event alsof het formulier getoond wordt (bij switchen tussen tabpages)
                ucBase.RaiseShownEvent()

            Else

                ' Pages without a module only take focus when nothing has focus or focus sits on a
                ' container; if SelectNextControlEx returns False the page itself is selected.
                Dim ctrl As System.Windows.Forms.Control = GlobalFunctions.GetFocusedControl()
                If ctrl Is Nothing OrElse TypeOf ctrl Is System.Windows.Forms.ContainerControl Then
                    If Not GlobalFunctions.SelectNextControlEx(Me.SelectedTabPage, True, True) Then
                        Me.SelectedTabPage.Select()
                    End If
                End If

            End If

        End If

    End Sub

    Public Function GetNextVisibleTabPage(ByVal startPage As DevExpress.XtraTab.XtraTabPage) As DevExpress.XtraTab.XtraTabPage

        ' A page not in TabPages gives -1, so the search then starts from the first page.
        Dim startIndex As Integer = Me.TabPages.IndexOf(startPage)

        ' With pages A (visible), B (hidden), C (visible), starting at A gives C, skipping the
        ' hidden B.
        Dim nextPage As DevExpress.XtraTab.XtraTabPage = Me.TabPages.FirstOrDefault(Function(x) x.PageVisible AndAlso Me.TabPages.IndexOf(x) > startIndex)
        If nextPage Is Nothing Then
            ' When no visible page follows, the last page is returned even if hidden; starting at
            ' C above returns C itself, and with no pages at all Last throws.
            nextPage = Me.TabPages.Last
        End If

        Return nextPage

    End Function

    Public Function ContainsVisibleTabPage(ByVal page As DevExpress.XtraTab.XtraTabPage) As Boolean
        ' Matches by reference, so True only for this exact instance while it is visible.
        Return Me.TabPages.FirstOrDefault(Function(x) x.PageVisible AndAlso x Is page) IsNot Nothing
    End Function

    Public Shared Function CreateModuleTabPage(ByVal mdl As ucBaseFunctionkeysDevX, Optional ByVal title As String = Nothing, Optional ByVal icon As System.Drawing.Image = Nothing) As DevExpress.XtraTab.XtraTabPage

        Dim tabPage As New DevExpress.XtraTab.XtraTabPage

        ' In design mode or with no module, a blank page with no text, image or child is returned.
        If Not GlobalFunctions.IsDesignMode() AndAlso mdl IsNot Nothing Then

            ' Only Nothing falls back to the module caption; an empty title is used as given, and
            ' the icon follows the same rule.
            If title Is Nothing Then
                tabPage.Text = mdl.Caption
            Else
                tabPage.Text = title
            End If

            If icon Is Nothing Then
                tabPage.Image = mdl.CaptionImage
            Else
                tabPage.Image = icon
            End If

            ' The module fills the page with no margin or padding.
            mdl.Dock = DockStyle.Fill
            mdl.Margin = New System.Windows.Forms.Padding(0)
            mdl.Padding = New System.Windows.Forms.Padding(0)
            mdl.GebruikExternFKeyControl = True

            tabPage.Controls.Add(mdl)

        End If

        Return tabPage

    End Function

#End Region

    ''' <summary>
    ''' Not selectable, so focus passes to the page contents rather than the tab strip.
    ''' </summary>
    Public Sub New()

        ' De TabControl kan niet Selectable worden
        Me.SetStyle(ControlStyles.Selectable, False)

        ' Zet de Fontstyle van de Header naar 'Bold'
        Me.AppearancePage.HeaderActive.Font = New Font(Me.AppearancePage.HeaderActive.Font, FontStyle.Bold)

    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)

        FunctionKeysManager.Instance.ReceivedFocus(Me)

        MyBase.OnGotFocus(e)

    End Sub

    Private Sub TabControl_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded

        ' The handler is attached to each new page as well, so it fires again with the page as
        ' sender when a module is later placed on that page.
        If TypeOf e.Control Is DevExpress.XtraTab.XtraTabPage Then

            ' TabPage is toegevoegd (of 'sucked in') Voeg een Event-listener toe
            ' om te kijken wanneer de UC wordt toegevoegd
            AddHandler e.Control.ControlAdded, AddressOf TabControl_ControlAdded

        ElseIf TypeOf e.Control Is ucBaseFunctionkeysDevX AndAlso TypeOf e.Control.Parent Is DevExpress.XtraTab.XtraTabPage Then

            ' UserControl is toegevoegd. Pas de image van het tabbalad aan
            With CType(e.Control, ucBaseFunctionkeysDevX)

                ' Sets the image even when CaptionImage is Nothing, clearing it, which
                ' UpdateTabPages does not do.
                CType(e.Control.Parent, DevExpress.XtraTab.XtraTabPage).ImageOptions.Image = .CaptionImage

            End With

        End If

    End Sub

End Class
End Namespace
