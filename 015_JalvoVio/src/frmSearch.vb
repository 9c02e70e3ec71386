Imports System.ComponentModel
Imports A_Controls_Net

Public Class frmSearch

    'Event declareren
    Public Event SearchResult(DataRow As DataRow)

    Public Property SortColumnIndex As Integer
        Get
            If Me.dgvSearchResults.SortedColumn IsNot Nothing Then
                Return Me.dgvSearchResults.SortedColumn.Index
            Else
                Return -1
            End If
        End Get
        Set(value As Integer)
            ' An index out of range, including the default -1, leaves the grid unsorted.
            If value >= 0 AndAlso value < Me.dgvSearchResults.Columns.Count Then Me.dgvSearchResults.Sort(Me.dgvSearchResults.Columns(value), If(Me.dgvSearchResults.SortOrder = System.Windows.Forms.SortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending))
        End Set
    End Property

    Public Property SortDirection As ListSortDirection
        Get
            Return If(Me.dgvSearchResults.SortOrder = System.Windows.Forms.SortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending)
        End Get
        Set(value As ListSortDirection)
            If Me.dgvSearchResults.SortedColumn IsNot Nothing Then Me.dgvSearchResults.Sort(Me.dgvSearchResults.SortedColumn, value)
        End Set
    End Property

    ''' <summary>
    '''     Toont het form
    ''' </summary>
    ''' <param name="Table">De tabel waarin gezocht gedaan moet worden</param>
    Public Sub ShowDialog(Table As String,
                          DisplayFields As String(),
                          SearchText As String,
                          ByRef Result As DataRow)
        ' The display fields are also used as the search fields, without fixed conditions.
        ShowDialog(Table, DisplayFields, DisplayFields, SearchText, Nothing, Result)
    End Sub

    ''' <summary>
    '''     Toont het form
    ''' </summary>
    ''' <param name="Table">De tabel waarin gezocht gedaan moet worden</param>
    ''' <param name="DisplayFields">De velden die weergegeven moeten worden</param>
    ''' <param name="SearchFields">De velden waarin de zoekterm voor moet komen</param>
    ''' <param name="SearchText">De zoekterm waarop gezocht moet worden</param>
    ''' <param name="FixedWhereFields">Vaste condities</param>
    ''' <param name="Result">Het geselecteerde record als deze bestaat</param>
    Public Sub ShowDialog(Table As String,
                           DisplayFields As String(),
                           SearchFields As String(),
                           SearchText As String,
                           FixedWhereFields As String(),
                           ByRef Result As DataRow)

        ' No hidden fields, and -1 means the grid is not sorted.
        ShowDialog(Table, DisplayFields, Array.Empty(Of String)(), SearchFields, SearchText, FixedWhereFields, -1, ListSortDirection.Ascending, Result)

    End Sub

    ''' <summary>
    '''     Toont het form
    ''' </summary>
    ''' <param name="Table">De tabel waarin gezocht gedaan moet worden</param>
    ''' <param name="DisplayFields">De velden die weergegeven moeten worden</param>
    ''' <param name="SearchFields">De velden waarin de zoekterm voor moet komen</param>
    ''' <param name="SearchText">De zoekterm waarop gezocht moet worden</param>
    ''' <param name="FixedWhereFields">Vaste condities</param>
    ''' <param name="SortColumnIndex">De kolom waarop de Grid gesorteerd moet worden</param>
    ''' <param name="SortDirection">De sorteerrichting</param>
    ''' <param name="Result">Het geselecteerde record als deze bestaat</param>
    Public Sub ShowDialog(Table As String,
                          DisplayFields As String(),
                          SearchFields As String(),
                          SearchText As String,
                          FixedWhereFields As String(),
                          SortColumnIndex As Integer,
                          SortDirection As ComponentModel.ListSortDirection,
                          ByRef Result As DataRow)

        ShowDialog(Table, DisplayFields, Array.Empty(Of String)(), SearchFields, SearchText, FixedWhereFields, SortColumnIndex, SortDirection, Result)

    End Sub

    ''' <summary>
    '''     Toont het form
    ''' </summary>
    ''' <param name="Table">De tabel waarin gezocht gedaan moet worden</param>
    ''' <param name="DisplayFields">De velden die weergegeven moeten worden</param>
    ''' <param name="HiddenFields">Velden die mee moeten gaan met de query, maar waarnaar niet gezocht moet worden, bijvoorbeeld het ID veld</param>
    ''' <param name="SearchFields">De velden waarin de zoekterm voor moet komen</param>
    ''' <param name="SearchText">De zoekterm waarop gezocht moet worden</param>
    ''' <param name="FixedWhereFields">Vaste condities</param>
    ''' <param name="SortColumnIndex">De kolom waarop de Grid gesorteerd moet worden</param>
    ''' <param name="SortDirection">De sorteerrichting</param>
    ''' <param name="Result">Het geselecteerde record als deze bestaat</param>
    Public Sub ShowDialog(Table As String,
                          DisplayFields As String(),
                          HiddenFields As String(),
                          SearchFields As String(),
                          SearchText As String,
                          FixedWhereFields As String(),
                          SortColumnIndex As Integer,
                          SortDirection As ComponentModel.ListSortDirection,
                          ByRef Result As DataRow)

        m_Table = Table
        m_HiddenFields = HiddenFields
        m_DisplayFields = DisplayFields
        m_SearchFields = SearchFields
        m_FixedWhereFields = FixedWhereFields
        m_DT = Search(Table, DisplayFields, HiddenFields, SearchFields, SearchText, FixedWhereFields)
        Me.txtSearch.Text = SearchText
        ' Needs the DataTable from Search first, because the columns take their settings from its
        ' TableName.
        SetupGrid(m_DT, DisplayFields)
        'Sortering toepassen
        Me.SortColumnIndex = SortColumnIndex
        ' Must come after setting SortColumnIndex, because the direction is only applied when a
        ' column is already sorted.
        Me.SortDirection = SortDirection

        ' Blocks until the form closes. Result is read only afterwards.
        MyBase.ShowDialog()
        ' Nothing when the dialog was cancelled or no row was selected.
        Result = m_Result

    End Sub

    ''' <summary>
    '''     Zoek in de tabel, en geef de resultaten terug als een DataTable
    ''' </summary>
    ''' <param name="Table">De tabel waarin gezocht gedaan moet worden</param>
    ''' <param name="DisplayFields">De velden die weergegeven moeten worden</param>
    ''' <param name="HiddenFields">Velden die mee moeten gaan met de query, maar waarnaar niet gezocht moet worden, bijvoorbeeld het ID veld</param>
    ''' <param name="SearchFields">De velden waarin de zoekterm voor moet komen</param>
    ''' <param name="SearchText">De zoekterm waarop gezocht moet worden</param>
    ''' <param name="FixedWhereFields">Vaste condities</param>
    ''' <returns>Een datatable met de resultaten</returns>
    Public Function Search(Table As String,
                           DisplayFields As String(),
                           HiddenFields As String(),
                           SearchFields As String(),
                           SearchText As String,
                           FixedWhereFields As String()) As DataTable
        Dim Sql As String

        'Eerst add-en
        Sql = "SELECT "
        ' Hidden fields are optional. DisplayFields and SearchFields are not checked and must be
        ' non-null.
        If HiddenFields IsNot Nothing AndAlso HiddenFields.Length > 0 Then
            For Each HiddenField As String In HiddenFields
                Sql &= HiddenField & ", "
            Next
        End If
        For Each DisplayField As String In DisplayFields
            Sql &= DisplayField & ", "
        Next
        ' Drops the trailing ", " left by the field loops. At least one hidden or display field
        ' must be given for the SELECT list to be valid.
        Sql = Sql.Substring(0, Sql.Length - 2)
        Sql &= " FROM " & Table & " WHERE "

        'Voeg de fixed conditions toe
        If Not FixedWhereFields Is Nothing Then
            For Each FixedWhereField As String In FixedWhereFields
                ' Each fixed condition is wrapped in its own parentheses and ANDed, so an OR
                ' inside it cannot widen the search. The search group always follows, so the
                ' trailing AND is never left dangling.
                Sql &= "(" & FixedWhereField & ") AND "
            Next
        End If

        'Nu de zoektermen.  splitten op *
        Sql &= "("
        For Each SearchField As String In SearchFields
            ' An empty SearchText splits into one empty term, giving like '%%', which matches
            ' every non-null value. Toon alles relies on this. SearchText must not be Nothing.
            For Each SearchTerm As String In If(SearchText.Replace("*", "").Length = 0, {""}, SearchText.Split({"*"c}, StringSplitOptions.RemoveEmptyEntries))
                ' Quotes inside a term are doubled so the term stays inside its string literal,
                ' e.g. O'Brien becomes O''Brien.
                Sql &= " (" & SearchField & " like '%" & SearchTerm.Replace("'", "''") & "%') OR "
            Next
        Next
        ' Cuts the final " OR " (4 characters) and closes the search group. At least one search
        ' field is needed. For example, "jan*piet" on fields A and B gives (A like '%jan%') OR (A
        ' like '%piet%') OR (B like '%jan%') OR (B like '%piet%').
        Sql = Sql.Substring(0, Sql.Length - 4) & ")"

        With New TorbeZo.SolveNorCommand(Sql)
            .ConnectionString = m_ConnectionString
            Search = .GetDataTable()
        End With
        ' CreateColumn looks up settings by DataTable.TableName, so those lookups use the
        ' lowercased table name.
        Search.TableName = Table.ToLower()

        If Search.Rows.Count = 0 Then
            Me.StatusMode = DORDAZA_BaseForm.StatusModes.Warning
            Me.StatusText = "Geen zoekresultaten gevonden"
        ElseIf Search.Rows.Count = 1 Then
            Me.StatusMode = DORDAZA_BaseForm.StatusModes.Info
            Me.StatusText = "1 item gevonden"
        Else
            Me.StatusMode = DORDAZA_BaseForm.StatusModes.Info
            StatusText = Search.Rows.Count.ToString() & " items gevonden"
        End If
    End Function

    ''' <summary>
    '''     Zet de grid goed op.
    ''' </summary>
    ''' <param name="DataTable">De volledige datatable</param>
    ''' <param name="DisplayFields">De velden in de grid</param>
    Private Sub SetupGrid(DataTable As DataTable, DisplayFields As String())

        With Me.dgvSearchResults
            ' Only DisplayFields get columns. Hidden fields stay in the bound rows and in the
            ' returned DataRow.
            .AutoGenerateColumns = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersVisible = False
            .DataSource = m_DT
            ' Clearing prevents columns from being duplicated when the grid is set up again.
            .Columns.Clear()
        End With

        'Add de velden aan de grid
        For Each DisplayField As String In DisplayFields
            Me.dgvSearchResults.Columns.Add(CreateColumn(DataTable, DisplayField))
        Next
    End Sub

    Private Sub RefreshDSGrid()
        m_DT = Search(m_Table, m_DisplayFields, m_HiddenFields, m_SearchFields, Me.txtSearch.Text, m_FixedWhereFields)
        ' Rebinding keeps the columns from SetupGrid, because they bind by DataPropertyName.
        dgvSearchResults.DataSource = m_DT
    End Sub

    ''' <summary>
    '''     Opmaken van de cellen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvSearchResults_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvSearchResults.CellFormatting
        ' Only columns given a format string in CreateColumn carry this provider. Other cells keep
        ' the grid's default formatting.
        If TypeOf (e.CellStyle.FormatProvider) Is ICustomFormatter Then
            e.Value = CType(e.CellStyle.FormatProvider.GetFormat(GetType(ICustomFormatter)), ICustomFormatter).Format(e.CellStyle.Format, e.Value, e.CellStyle.FormatProvider)
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    '''     Maakt een kolom met de juiste instellingen voor weergave
    ''' </summary>
    ''' <param name="DataTable"></param>
    ''' <param name="ColumnName"></param>
    Private Function CreateColumn(ByRef DataTable As DataTable, ColumnName As String) As DataGridViewTextBoxColumn
        Dim textboxcol1 As New DataGridViewTextBoxColumn
        Dim Constant As New Constants.Constant

        With textboxcol1
            'Data-veld invullen (the column's own spelling: Mono binds case-sensitively)
            .DataPropertyName = If(DataTable.Columns(ColumnName)?.ColumnName, ColumnName)

            'Nu de constanten ermee matchen
            If m_Constants.GetConstant(DataTable.TableName, ColumnName, Constant) Then
                'Kolom-instellingen
                Select Case Constant.Alignment
                    Case Constants.Constant.Alignments.Left
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case Constants.Constant.Alignments.Right
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case Constants.Constant.Alignments.Center
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select

                'Zet de header
                If Constant.Omschrijving.Length > 0 Then
                    .HeaderText = Constant.Omschrijving
                    ' 10 pixels per caption character, so a 12-character caption gives a minimum
                    ' width of 120.
                    .MinimumWidth = Constant.Omschrijving.Length * 10
                Else
                    ' Uses the text after the first underscore, e.g. "KL_Naam" gives "Naam". A
                    ' name without an underscore is shown whole, since IndexOf returns -1.
                    .HeaderText = ColumnName.Substring(ColumnName.IndexOf("_") + 1)
                End If

                'Maakt de kolommen altijd even breed
                If Constant.MaxLength <> 0 AndAlso Constant.MaxLength <= 50 Then
                    ' In Fill mode this weight sets the relative width, e.g. MaxLength 20 gives
                    ' 100, the default weight. Columns outside this range keep 100.
                    .FillWeight = Constant.MaxLength * 5
                End If

                'En zet het format
                If Not Constant.FormatString = "" Then
                    .DefaultCellStyle.FormatProvider = New IXNOTIA_FormatProvider
                    .DefaultCellStyle.Format = Constant.FormatString
                End If
            Else
                .HeaderText = ColumnName.Substring(ColumnName.IndexOf("_") + 1)
            End If

            ' Fill spreads the columns across the grid width in proportion to their FillWeight.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With

        'De column terug met alles erop en eraan
        CreateColumn = textboxcol1
    End Function

    Private Sub ReturnSearchResult(Optional Cancelled As Boolean = False)
        If Not Cancelled AndAlso Me.dgvSearchResults.SelectedRows.Count > 0 Then
            ' The underlying DataRow, including the hidden fields such as an ID.
            m_Result = CType(Me.dgvSearchResults.SelectedRows(0).DataBoundItem, DataRowView).Row
            ' Raised before Close, so handlers see the selected row while the form is still open.
            RaiseEvent SearchResult(m_Result)
        Else
            m_Result = Nothing
        End If
        ' Closing ends the modal ShowDialog call, which then hands m_Result back.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs when the form regains focus, putting the cursor back in the search box.
    ''' </summary>
    Private Sub frmSearch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.txtSearch.Focus()
    End Sub

    Private Sub frmSearch_FKeyPressed(Button As A_FkeysControl.at_FKeysEnum, e As KeyEventArgs) Handles Me.FKeyPressed
        Select Case Button
            Case A_FkeysControl.at_FKeysEnum.F6 'Verfijn
                RefreshDSGrid()
                Me.dgvSearchResults.Focus()
            Case A_FkeysControl.at_FKeysEnum.F4 'Afbreken
                ReturnSearchResult(True)
            Case A_FkeysControl.at_FKeysEnum.F9 'Selecteer
                ReturnSearchResult()
        End Select
    End Sub

    Private Sub btnZoek_Click(sender As Object, e As EventArgs) Handles btnZoek.Click
        RefreshDSGrid()
    End Sub

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.FKeysControl.CaptionButton(A_FkeysControl.at_FKeysEnum.F9, "F9 (Selecteer)")
        ' Or adds F9 to the existing custom buttons instead of replacing them.
        Me.FKeysControl.CustomButtons = Me.FKeysControl.CustomButtons Or A_FkeysControl.at_FKeysEnum.F9
    End Sub

    Private Sub btnShowAll_Click(sender As Object, e As EventArgs) Handles btnShowAll.Click
        Me.txtSearch.Text = ""
        RefreshDSGrid()
    End Sub

    Private Sub dgvSearchResults_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSearchResults.CellMouseDoubleClick
        If e.RowIndex.ToString() >= 0 Then ReturnSearchResult()
    End Sub

    Private m_Fields As String()
    Private m_Table As String
    Private m_DT As DataTable
    Private m_HiddenFields As String()
    Private m_DisplayFields As String()
    Private m_SearchFields As String()
    Private m_FixedWhereFields As String()
    Private m_Result As DataRow = Nothing
    Private m_Database As String
    Private m_ConstantsTable As String
    Private m_ConnectionString As String
    Private g_DC As JalvoVio
    Private m_Constants As Constants

    ''' <summary>
    ''' The constants for captions and formats are read from ConstantsTable in the connection's
    ''' database. It defaults to "CConstanten".
    ''' </summary>
    Public Sub New(DataConnection As JalvoVio,
                   Optional ConstantsTable As String = "CConstanten")

        'Klasse- veranderlegen initialiseren
        MyBase.New()

        ' Deze aanroep is vereist door de designer.
        InitializeComponent()

        'DataConnection opslaan (nodig voor ALLE data-operaties)
        g_DC = DataConnection
        'ConstantsTable opslaan (nodig voor ALLE data-operaties)
        m_ConstantsTable = ConstantsTable
        'ConnectionString- eigenschap uit DC halen en opslaan
        m_ConnectionString = g_DC.ConnectionString
        'Databasenaam uit DC halen en opslaan
        m_Database = g_DC.DatabaseName
        'Formproeprtie instellen voor instelling van constanten
        m_Constants = New Constants(m_Database, m_ConstantsTable, m_ConnectionString)
    End Sub

    Private Sub frmSearch_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtSearch.Focus()
    End Sub

    Private Sub frmSearch_SpecialKeyPressed(Key As Keys) Handles Me.SpecialKeyPressed
        If Key = Keys.Enter Then
            'ENTER komt in de zoekveld, zoek dan, anders selecteer het gegeven record
            If Me.ActiveControl Is Me.txtSearch Then
                RefreshDSGrid()
                Me.dgvSearchResults.Focus()
            Else
                ReturnSearchResult()
            End If
        End If
    End Sub
End Class
