''' <summary>
''' Provides a modal search dialog: the user types a term, the owner fills the results grid through
''' events, and the focused row is returned as the selection. A search runs from F6, from Enter or
''' Down in the term box, or from ShowDialog when directZoeken is set. It splits the term on '*',
''' can highlight the terms in the grid, raises _Zoeken and _ZoekenEx, and then updates the count
''' label. Selecting (F12, Enter in the grid, or a double click on a row) raises _Selecteren, which
''' may cancel, before closing with OK; F4 or Escape close with Cancel. Editing the term clears the
''' old results, an optional actief filter hides inactive rows, and the shared helpers
''' CreateWhereString and AddWhereParameters build a numbered SQL WHERE clause and its parameters
''' from the same split terms.
''' </summary>
Public Class FrmZoekScherm
    Inherits FrmBaseFunctionkeysDevX
    Implements IFrmZoekScherm

    ''' <summary>
    ''' Set by ShowDialog and read in the Shown handler to decide whether the grid or the term box
    ''' gets the initial focus.
    ''' </summary>
    Private m_setGridFocus As Boolean = False

    ' Voortgangsindicator:
    Private m_UseBusyIndicator As Boolean = False
    Private m_BusyIndicator As EcVoortgangsIndicator = Nothing
    ''' <summary>
    ''' Cleared by HideBusyIndicator, so a timer tick that arrives after the search has finished
    ''' does not show the indicator.
    ''' </summary>
    Private m_AllowBusyIndicator As Boolean
    ''' <summary>
    ''' Set once a search has completed and cleared when the term text changes; the actief checkbox
    ''' refreshes the count label only while this is set.
    ''' </summary>
    Private m_ZoekresultatenGetoond As Boolean = False
    ''' <summary>
    ''' Starts stopped and is only started by ShowBusyIndicator; its Tick decides whether the
    ''' indicator still needs to appear.
    ''' </summary>
    Private WithEvents m_DelayBusyIndicator As New EcThreadSafeTimer(Me, 1000, False, True)

    ''' <summary>
    ''' Raised on every search with the raw term text; a handler supplies the results by assigning
    ''' dataSource.
    ''' </summary>
    Public Event _Zoeken(ByVal zoekterm As String, ByRef dataSource As Object)
    ''' <summary>
    ''' Raised right after _Zoeken with the term split on '*'. For "jan*piet" it receives {"jan",
    ''' "piet"}, and a trailing '*' adds an empty last entry.
    ''' </summary>
    Public Event _ZoekenEx(ByVal zoektermen As String(), ByRef dataSource As Object)

    Public Event _CustomColumnDisplayText(ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs)

    Public Event _CellClick(ByVal sender As Object, ByVal dataField As String, ByVal data As DataRow)

    Protected Event _Selecteren(ByRef resultaat As Object, ByRef cancel As Boolean)

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(String), "Onderwerp")> _
    Public Property Onderwerp() As String
        Get
            Return Me.GcZoeken.Text
        End Get
        Set(ByVal value As String)
            Me.GcZoeken.Text = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(String), "Zoekscherm uitleg" & vbCrLf & "en informatie."), _
     System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Omschrijving() As String
        Get
            Return Me.LblOmschrijving.Text
        End Get
        Set(ByVal value As String)
            ' Both the two-character sequence \n and every underscore become line breaks, so
            ' "Zoek_op naam" shows as two lines.
            Me.LblOmschrijving.Text = value.Replace("\n", vbCrLf).Replace("_", vbCrLf)
            ' The label is hidden when the text is empty or only whitespace.
            Me.LblOmschrijving.Visible = (value.Trim() <> "")
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.Category("Data"), _
     System.ComponentModel.AttributeProvider("System.ComponentModel.IListSource")> _
    Public Property DataSource() As Object
        Get
            Return Me.GcZoekresultaten.DataSource
        End Get
        Set(ByVal value As Object)
            Me.GcZoekresultaten.DataSource = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(Boolean), "True")> _
    Public Property AllowFocusedRow() As Boolean
        Get
            Return Me.GcZoekresultaten.EnableAppearanceFocusedRow
        End Get
        Set(ByVal value As Boolean)
            Me.GcZoekresultaten.EnableAppearanceFocusedRow = value
        End Set
    End Property

    ''' <summary>
    ''' Geeft aan of de Busy-Indicator bij het zoeken getoond moet worden.
    ''' </summary>
    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
    Public Property UseBusyIndicator As Boolean
        Get
            Return m_UseBusyIndicator
        End Get
        Set(ByVal value As Boolean)
            m_UseBusyIndicator = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
    Public Property AlleenActiefGeselecteerd() As Boolean = False

    <System.ComponentModel.ParenthesizePropertyName(True), _
     System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
    Public Property ZoektekstMarkeren As Boolean = False

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()

        ' Deze aanroep is vereist voor de Windows Form Designer.
        InitializeComponent()

        TxtZoekterm.SetDefault()

        ' Voeg eventuele andere initialisaties na de InitializeComponent()-aanroep toe.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' All three keys are registered here with the third argument False; the
        ' _SetFunctietoetsenVoorControl handler registers them again with True.
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", False, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F6_Zoek, "", False, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Selecteren", False, False, Nothing)
    End Sub

    Private Sub FrmZoekScherm__FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As System.Windows.Forms.Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug
                Annuleren()
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F5_Verwijder
                Verwijder()
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F6_Zoek
                Zoeken()
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk
                Selecteren()
        End Select
    End Sub

    Public Sub RaiseCellClicked(ByVal dataField As String, ByVal data As DataRow)
        ' The form itself is passed as sender, so listeners see the form rather than the grid or
        ' cell that triggered the click.
        RaiseEvent _CellClick(Me, dataField, data)
    End Sub

    Private Sub Annuleren()
        ' Cancel is set explicitly so the caller of ShowDialog gets Cancel even after an earlier
        ' search or focus change.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Selecteren()
        Dim cancel As Boolean = False

        ' Nothing is done without a focused row, which also covers an empty grid.
        If Resultaat Is Nothing Then
            Exit Sub
        End If

        ' A handler can set cancel to keep the dialog open, for example after rejecting the chosen
        ' row.
        RaiseEvent _Selecteren(Resultaat, cancel)
        If Not cancel Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function Zoeken() As Boolean
        Dim retour As Boolean = False

        ShowBusyIndicator()

        ' Zoektermen ophalen. Zoektermen bestaan uit zoek-sleutelwoorden gescheiden door de 
        ' *-tekens.
        Dim tekst() As String
        ' Without a '*', the whole text (including an empty one) becomes a single term, so
        ' _ZoekenEx always receives at least one element.
        If Not String.IsNullOrEmpty(Me.TxtZoekterm.Text) AndAlso Me.TxtZoekterm.Text.Contains("*") Then
            tekst = Me.TxtZoekterm.Text.Split("*"c)
        Else
            ReDim tekst(0)
            tekst(0) = Me.TxtZoekterm.Text
        End If

        ' Marker instellingen ophalen
        If ZoektekstMarkeren AndAlso Not String.IsNullOrEmpty(Me.TxtZoekterm.Text) Then
            ' Each '*' becomes a closing quote, a space and an opening quote, so "jan*piet"
            ' becomes "jan" "piet" and each term is matched and highlighted separately.
            Dim kw As String = String.Format("""{0}""", Me.TxtZoekterm.Text.Replace("*", """ """))
            Me.GvZoekresultaten.ApplyFindFilter(kw)
        Else
            ' Clearing the find filter keeps an old highlight from hiding rows when marking is off
            ' or the term is empty.
            Me.GvZoekresultaten.ClearFindFilter()
        End If

        ' Call the event handler for 2 types of this event.
        RaiseEvent _Zoeken(Me.TxtZoekterm.Text, Me.DataSource)
        RaiseEvent _ZoekenEx(tekst, Me.DataSource)

        ' The indicator is hidden before counting, so the delay timer stops as soon as both events
        ' have returned.
        HideBusyIndicator()

        ' Returns False only for zero rows; callers use this to decide whether to move focus into
        ' the grid.
        If UpdateRecordCount() = 0 Then
            retour = False
        Else
            retour = True
        End If

        m_ZoekresultatenGetoond = True

        Return retour
    End Function

    Private Function UpdateRecordCount() As Integer
        ' RowCount counts the rows visible after the find filter and row filters, not the raw size
        ' of the data source.
        Dim retour As Integer = Me.GvZoekresultaten.RowCount

        If retour = 0 Then
            Me.LblResultaat.Text = "Geen gegevens gevonden."
            Me.LblResultaat.ForeColor = Color.Red
            Me.LblResultaat.Visible = True
            ' On zero results the term is selected and refocused so the user can type a new term
            ' at once.
            Me.TxtZoekterm.SelectAll()
            Me.TxtZoekterm.Focus()
        ElseIf retour < 0 Then
            Me.LblResultaat.Visible = False
        Else
            If retour > 1 Then
                ' For example, 3 rows give "3 records gevonden." and 1 row gives "1 record
                ' gevonden.".
                Me.LblResultaat.Text = retour.ToString() & " records gevonden."
            Else
                Me.LblResultaat.Text = retour.ToString() & " record gevonden."
            End If
            Me.LblResultaat.ForeColor = Color.Black
            Me.LblResultaat.Visible = True
        End If

        Return retour
    End Function

    ''' <remarks>
    ''' Hier kunt een standaard waarde bij zoekstring opgeven. Deze waarde wordt meteen 
    ''' als default-waarde bij de overige controls gebruikt. Met de waarde in directZoeken
    ''' kan een automatische zoekactie gestart worden bij het tonen van het formulier.
    ''' </remarks>
    Public Overloads Function ShowDialog(Optional ByVal zoekString As String = "", _
                                  Optional ByVal directZoeken As Boolean = False, _
                                  Optional ByVal setGridFocus As Boolean = False, _
                                  Optional ByVal windowSizeMode As Enums.WindowSizeMode = Enums.WindowSizeMode.Normal) _
            As System.Windows.Forms.DialogResult Implements IFrmZoekScherm.ShowDialog
        ' Setting the text raises EditValueChanging, which clears any existing DataSource when the
        ' text differs.
        Me.TxtZoekterm.Text = zoekString

        If directZoeken Then
            ' The search runs before the form is shown, so the results and the actief column are
            ' in place when the checkbox test below runs.
            Me.Zoeken()
        End If

        m_setGridFocus = setGridFocus

        ' Voorbereidingen voor het tonen van het scherm.
        ' Indien de datasource de kolom "actief" bevat, toon
        ' dan de alleen tonen actieve keuzebutton.
        ' Zorg er voor dat de datasource gevuld is, anders is de kolom niet zichtbaar.
        ' U kunt als datasource een query gebruiken die 1 record oplevert.
        If Me.GvZoekresultaten?.Columns IsNot Nothing Then
            Dim actiefColumn = Me.GvZoekresultaten.Columns.FirstOrDefault(Function(x) x.FieldName = "actief")
            If Not actiefColumn Is Nothing Then
                ' Actieve kolom gevonden. Toon actief gereedschap.
                Me.ceAlleenActief.Checked = AlleenActiefGeselecteerd
                ' Setting Checked first raises CheckedChanged, which filters the actief column;
                ' that column is known to exist in this branch.
                Me.ceAlleenActief.Visible = True
            End If
        End If

        ' Bepaal de startpositie van dit formulier.
        Me.StartPosition = FormStartPosition.CenterParent

        ' The result of the base ShowDialog is ignored; DialogResult is returned instead, so it is
        ' Cancel unless Selecteren set OK.
        MyBase.ShowDialog(GlobalFunctions.GetGlobalParentForm())

        Return Me.DialogResult
    End Function

    Public Function GetResultaat(Of itemType)() As itemType Implements IFrmZoekScherm.GetResultaat
        Try
            ' Any failed cast or missing row falls through to the Catch, which yields the default
            ' of itemType, for example Nothing or 0.
            Return CType(Me.GvZoekresultaten.GetRow(Me.GvZoekresultaten.FocusedRowHandle), itemType)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetResultaatID(Of itemType)() As itemType Implements IFrmZoekScherm.GetResultaatID
        Try
            ' Reads the first column of the focused DataRow as the ID. A data source that is not a
            ' DataTable gives no DataRow, so the Catch returns the default of itemType.
            Return CType(Me.GvZoekresultaten.GetDataRow(Me.GvZoekresultaten.FocusedRowHandle)(0), itemType)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private ReadOnly Property Resultaat() As Object
        Get
            ' The object of the focused row, or Nothing when no row is focused; Selecteren and
            ' Verwijder use this as their guard.
            Return Me.GvZoekresultaten.GetRow(Me.GvZoekresultaten.FocusedRowHandle)
        End Get
    End Property

    Private Sub TxtZoekterm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtZoekterm.KeyDown
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Down Then
            If Not Me.Zoeken() Then
                ' Handled suppresses further processing of the key when the search found nothing,
                ' so focus stays in the term box.
                e.Handled = True
            Else
                If e.KeyCode = Keys.Down Then
                    ' Down moves into the grid only when rows were found; Enter just runs the
                    ' search.
                    Me.GcZoekresultaten.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GcZoekresultaten_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GcZoekresultaten.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Selecteren()
        End If

        If e.KeyCode = Keys.Home Then
            Me.GvZoekresultaten.MoveFirst()
        End If

        If e.KeyCode = Keys.End Then
            Me.GvZoekresultaten.MoveLast()
        End If
    End Sub

    Private Sub GvZoekresultaten_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GvZoekresultaten.DoubleClick
        Dim _GridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim _pt As Point = _GridView.GridControl.PointToClient(MousePosition)
        Dim _gridHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = _GridView.CalcHitInfo(_pt)
        ' The hit test limits selection to double clicks on a row, so double clicks on headers or
        ' empty space do not close the dialog.
        If _gridHitInfo.InRow OrElse _gridHitInfo.InRowCell Then
            Selecteren()
        End If
    End Sub

    Private Sub FrmZoekScherm__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F6_Zoek, "", True, False, Nothing)
        ' F12 is only enabled while a row is focused, matching the guard in Selecteren.
        Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F12_Verwerk, "Selecteren", Me.GvZoekresultaten.GetRow(Me.GvZoekresultaten.FocusedRowHandle) IsNot Nothing, False, Nothing)
        ' F5 is only registered when SetSupportsDelete(True) was called; Verwijder checks the same
        ' flag again.
        If Me.m_SupportsDelete Then
            Me._SetFunctietoets.Invoke(UcFunctieToetsen.FunctionButton.FunctionKeys.F5_Verwijder, "", True, False, Nothing)
        End If
    End Sub

    Private Sub FrmZoekScherm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Annuleren()
        End If
    End Sub

    Private Sub FrmZoekScherm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If m_setGridFocus Then
            Me.GcZoekresultaten.Focus()
        Else
            Me.TxtZoekterm.Focus()
        End If
    End Sub

    Private Sub ShowBusyIndicator()
        If m_UseBusyIndicator Then
            ' The flag is checked in the Tick handler, so if HideBusyIndicator runs first, a quick
            ' search never shows the indicator.
            m_AllowBusyIndicator = True
            ' Start een thread om te voorkomen dat iedere zoekactie naar een snel een lang
            ' uitgevoerd wordt dat de busy indicator aangezet wordt. Na een bepaalde tijd
            ' kijken we eerst of we de busyindicator moeten gaan tonen. Op deze manier voorkomen
            ' we dat de busy indicator constant aan- en uitgezet wordt.
            m_DelayBusyIndicator.Start()
        End If
    End Sub

    Private Sub HideBusyIndicator()
        m_AllowBusyIndicator = False
        m_DelayBusyIndicator.Stop()
        If Not m_BusyIndicator Is Nothing Then
            m_BusyIndicator.Hide()
        End If
    End Sub

    Private Sub m_DelayBusyIndicator_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_DelayBusyIndicator.Tick
        If m_UseBusyIndicator AndAlso m_AllowBusyIndicator Then
            ' A new indicator is created on each qualifying tick, and HideBusyIndicator hides the
            ' latest one through this field.
            m_BusyIndicator = New EcVoortgangsIndicator()
            m_BusyIndicator.BaseControl = Me
            m_BusyIndicator.AutoDisableBaseControl = True
            m_BusyIndicator.Text = "Bezig met zoeken..."
            m_BusyIndicator.StepValueMax = 0
            m_BusyIndicator.StepValue = 0
            m_BusyIndicator.Show()
        End If

    End Sub

    Private Sub TxtZoekterm_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles TxtZoekterm.EditValueChanging
        ' Omdat de DevExpress EditValueChanging ook tegemoet komt bij focusChange-events
        ' moeten we extra vergelijken of de string wel verschilt.
        Dim oldValue As String = GetString(e.OldValue)
        Dim newValue As String = GetString(e.NewValue)
        ' Only a real text change clears the results; refocusing the editor with the same text
        ' keeps them.
        If Not oldValue = newValue Then
            If LblResultaat.Visible Then
                LblResultaat.Visible = False
            End If
            ' We willen dat bij een verschillende tekst in het veld zoeken de bestaande
            ' gevonden resultaten verwijderd worden.
            Me.DataSource = Nothing
            m_ZoekresultatenGetoond = False
        End If
    End Sub

    Private Function GetString(ByVal obj As Object) As String
        If obj Is Nothing Then
            Return ""
        End If
        ' Lets the comparison in EditValueChanging treat Nothing and an empty string as equal.
        Return obj.ToString()
    End Function

    Private m_SupportsDelete As Boolean = False

    Public Sub SetSupportsDelete(ByVal value As Boolean)
        m_SupportsDelete = value
    End Sub

    Private Sub Verwijder()
        ' Haal het ID van het object op. Dit is altijd de eerste kolom. Welke dat is hangt
        ' af van de controle die gebruikt is. Dit kan altijd een Grid XtraGrid.Columns.GridColumn
        ' zijn.
        If Resultaat Is Nothing OrElse m_SupportsDelete = False Then
            Exit Sub
        End If

        ' The ID is the value in column 0 of the focused DataRow and is passed unchanged to
        ' _Verwijder.
        Dim objectId As Object = Me.GvZoekresultaten.GetDataRow(Me.GvZoekresultaten.FocusedRowHandle)(0)

        ' Vraag eerst een bevestiging aan de gebruiker.
        If EcMsgBox.Show("Weet u zeker dat u door wilt gaan met verwijderen?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "", Nothing, False) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim success As Boolean = False
        ' Verwijder het object.
        RaiseEvent _Verwijder(objectId, success)

        ' Indien het verwijderen geslaagd oogt te zijn ga dan terug!
        If success Then
            ' The search is repeated with the current term so the deleted row disappears and the
            ' count label is updated.
            Zoeken()
        End If
    End Sub

    ''' <summary>
    ''' A handler performs the actual delete and sets success to True to trigger the refresh in
    ''' Verwijder.
    ''' </summary>
    Public Event _Verwijder(ByVal objectId As Object, ByRef success As Boolean)

    Public Shared Function CreateWhereString(ByVal statements As String, ByVal parametername As String, ByVal searchKeywords() As String) As String
        ' Voorbereiden voorvoegsel:
        Dim cmdstr As String = " WHERE ("
        Dim i As Integer = 1

        ' No terms, or a single empty term, give an empty string, so callers can append the result
        ' to a query unchanged.
        If searchKeywords Is Nothing OrElse searchKeywords.Length = 0 OrElse (searchKeywords.Length = 1 AndAlso String.IsNullOrEmpty(searchKeywords(0))) Then
            cmdstr = ""
        Else
            ' Toevoegen van alle parameters, achtervoegen met bijbehorende .
            For Each s As String In searchKeywords
                ' Empty terms, such as the one produced by a trailing '*', are skipped and do not
                ' use up a number.
                If Not String.IsNullOrEmpty(s) Then
                    If i > 1 Then
                        cmdstr = cmdstr & ") AND ("
                    End If

                    ' Every occurrence of parametername in statements gets the running number.
                    ' With statements "naam LIKE @p", parametername "@p" and terms {"jan","piet"},
                    ' the result is " WHERE ( naam LIKE @p1) AND ( naam LIKE @p2) ".
                    cmdstr = cmdstr & " " & statements.Replace(parametername, parametername & i.ToString)
                    i = i + 1
                End If
            Next

            ' If every term was empty, i is still 1 and the half-built " WHERE (" is discarded.
            If i = 1 Then
                cmdstr = ""
            Else
                cmdstr = cmdstr & ") "
            End If
        End If
        Return cmdstr
    End Function

    Public Shared Sub AddWhereParameters(ByVal cmd As Prinevia.QuickORM.ExtSqlCommand, ByVal parametername As String, ByVal searchKeywords() As String)
        '-- Nabehandeling: toevoegen van alle zoekwoorden.
        Dim i As Integer = 1
        If Not searchKeywords Is Nothing AndAlso searchKeywords.Length <> 0 Then
            If searchKeywords.Length <> 1 OrElse Not String.IsNullOrEmpty(searchKeywords(0)) Then
                For Each s As String In searchKeywords
                    If Not String.IsNullOrEmpty(s) Then
                        ' Each value is trimmed and wrapped in % signs for a contains-style LIKE,
                        ' so " jan " becomes "%jan%".
                        cmd.AddSqlParameter(parametername & i.ToString, String.Format("%{0}%", s.Trim))
                        i = i + 1
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ceAlleenActief_CheckedChanged(sender As Object, e As EventArgs) Handles ceAlleenActief.CheckedChanged
        If Me.ceAlleenActief.Checked Then
            ' Alleen actieve gegevens tonen in grid.
            Me.GvZoekresultaten.Columns("actief").FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo("[actief] = true")
        Else
            ' Unchecking removes only the actief column filter; the find filter stays as it was.
            Me.GvZoekresultaten.Columns("actief").ClearFilter()
        End If

        If m_ZoekresultatenGetoond Then
            ' The count is refreshed only after a search, so toggling before the first search
            ' leaves the label unchanged.
            UpdateRecordCount()
        End If
    End Sub

    Private Sub GvZoekresultaten_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles GvZoekresultaten.CustomRowFilter
        ' Only rows the grid would hide are reconsidered here. Such a row is shown anyway when the
        ' source is a DataTable without an actief column or with a true actief value, or is not a
        ' DataTable while only-actief is off. Handled keeps this decision.
        If Not e.Visible Then
            If TypeOf Me.GcZoekresultaten.DataSource Is DataTable Then
                Dim dt = DirectCast(Me.GcZoekresultaten.DataSource, DataTable)
                If Not dt.Columns.Contains("actief") Then
                    e.Visible = True
                Else
                    ' ListSourceRow indexes the rows of the underlying DataTable, not the visible
                    ' row order of the grid.
                    e.Visible = dt.Rows(e.ListSourceRow).Field(Of Boolean)("actief")
                End If
            Else
                e.Visible = Not Me.ceAlleenActief.Checked
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub GvZoekresultaten_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GvZoekresultaten.CustomColumnDisplayText
        ' Forwards the grid's event unchanged, so a subscriber can set e.DisplayText for any
        ' column.
        RaiseEvent _CustomColumnDisplayText(e)
    End Sub

End Class
