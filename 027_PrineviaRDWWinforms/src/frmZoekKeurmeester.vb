' Searches for user rows with gebr_Keurmeester equal to 1 whose name, pass number or user id
' contains the search text. ShowDialog stores the connection string and table mode, then opens the
' base dialog, whose _Zoeken event is answered by Zoeken with a DataTable.
Imports Prinevia.EasyCore.WinForms.Enums
Imports Prinevia.QuickORM

Public Class frmZoekKeurmeester

    Private m_connectionString As String = ""
    Private m_vB6Modus As Boolean = True

    Public Overloads Function ShowDialog(ByVal connectionString As String, Optional ByVal zoekString As String = "", Optional ByVal directZoeken As Boolean = False, Optional ByVal vb6Modus As Boolean = True) As DialogResult

        m_vB6Modus = vb6Modus

        m_connectionString = connectionString

        ' The fields are set before this modal call because any search handled while the dialog is
        ' open reads them.
        MyBase.ShowDialog(zoekString, directZoeken, False, WindowSizeMode.Default)

        Return Me.DialogResult

    End Function


    Private Sub Zoeken(ByVal zoekterm As String, ByRef dataSource As Object) Handles MyBase._Zoeken
        Dim sqlCmd As ExtSqlCommand
        If m_vB6Modus Then
            sqlCmd = New ExtSqlCommand("SELECT  gebr_UserId, gebr_Naam, gebr_VolledigeNaam, gebr_Pasnummer, gebr_Keurmeesternaam FROM Gebruikers WHERE (gebr_Keurmeester=1) AND ((gebr_Naam LIKE @zoek) OR (gebr_VolledigeNaam LIKE @zoek) OR (gebr_Keurmeesternaam LIKE @zoek) OR (gebr_Pasnummer LIKE @zoek) OR (gebr_UserId LIKE @zoek)) ORDER BY gebr_Keurmeesternaam", False, m_connectionString)
        Else
            ' Aliases OptieGebruikers columns to the gebr_Gebruikers names so both modes return
            ' the same columns, with gebr_NaamVolledig filling both name columns.
            sqlCmd = New ExtSqlCommand("SELECT  gebr_UserId, gebr_Naam, gebr_NaamVolledig AS gebr_VolledigeNaam, gebr_KeurmeesterPasnummer AS gebr_Pasnummer, gebr_NaamVolledig AS gebr_Keurmeesternaam FROM OptieGebruikers WHERE (gebr_Keurmeester=1) AND ((gebr_Naam LIKE @zoek) OR (gebr_NaamVolledig LIKE @zoek) OR (gebr_KeurmeesterPasnummer LIKE @zoek) OR (gebr_UserId LIKE @zoek)) ORDER BY gebr_NaamVolledig", False, m_connectionString)
        End If
        ' Wraps the term for a contains match, so "12" becomes "%12%".
        sqlCmd.AddSqlParameter("@zoek", String.Format("%{0}%", zoekterm))
        ' The table goes back to the base dialog through the ByRef argument.
        dataSource = sqlCmd.GetDataTable()
    End Sub

End Class
