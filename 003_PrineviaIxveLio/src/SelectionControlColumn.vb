' Shows one ColomData group as a captioned grid of its rules and raises ItemSelected with the
' clicked ColomRegelData row. Assigning Data drives the caption, grid binding and visibility,
' while row clicks are the only source of the selection event.
Imports Prinevia.EasyCore.WinForms
Public Class SelectionControlColumn

    Public Event ItemSelected(sender As SelectionControlColumn, groepData As ColomRegelData)
    Private fGroepen As ColomData
    Public Property Data As ColomData
        Get
            Return fGroepen
        End Get
        Set(value As ColomData)
            fGroepen = value

            If fGroepen IsNot Nothing Then

                groupMain.Text = fGroepen.Omschrijving
                gcItems.DataSource = fGroepen.Regels
                ' A focused handle of -1 leaves no row focused, so a newly bound group shows no
                ' selection.
                gvItems.FocusedRowHandle = -1
                Visible = True
            Else
                groupMain.Text = ""
                gcItems.DataSource = ""
                If GlobalFunctions.IsDesignMode Then
                    Visible = True
                Else
                ' Without data the control hides by default because _HideWithoutdata starts True;
                ' changing HideWithoutdata applies only at the next Data assignment.
                Visible = Not _HideWithoutdata
                End If
            End If

        End Set
    End Property

    Public Property HighliteSelection As Boolean
        Get
            Return gvItems.OptionsSelection.EnableAppearanceFocusedRow
        End Get
        Set(value As Boolean)
            gvItems.OptionsSelection.EnableAppearanceFocusedRow = value
        End Set
    End Property

    Dim _HideWithoutdata As Boolean = True
    Public Property HideWithoutdata() As Boolean
        Get
            Return _HideWithoutdata
        End Get
        Set(ByVal Value As Boolean)
            _HideWithoutdata = Value
        End Set
    End Property

    Private Sub gvItems_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles gvItems.RowClick
        ' Negative handles, such as group rows, are not data rows in the DevExpress grid, so they
        ' raise no event.
        If e.RowHandle >= 0 Then
            Dim R As ColomRegelData = gvItems.GetRow(e.RowHandle)
            RaiseEvent ItemSelected(Me, R)
        End If
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
