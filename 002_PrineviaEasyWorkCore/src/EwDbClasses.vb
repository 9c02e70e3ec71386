Imports Prinevia.QuickORM
Imports Prinevia.Generic
''' <summary>
''' Maps rows of the WebshopVastGeg and PLijstlayoutSoort tables onto objects derived from
''' ExtDataRowMapper, and provides shared functions that query those tables through ExtSqlCommand.
''' Each read function builds parameterised SQL and runs it to get a DataTable or a first DataRow.
''' It wraps every returned row with the DataRow constructor, and the list functions return an empty
''' list instead of Nothing. The column properties read and write the underlying row by column name
''' and raise PropertyChanged through NotifyPropertyChanged when the stored value changes, or also
''' whenever OverwriteMode is set in DboPLijstlayoutSoort. SetWebshopKlantnr is the only function
''' that writes to the database.
''' </summary>
<Serializable()>
Public Class DboWebshopVastGegRow
    Inherits ExtDataRowMapper(Of DboWebshopVastGegRow)

    ''' <summary>
    ''' Returns the active webshops of one type as a bindable list. It is never Nothing; it is empty
    ''' when no rows match or no table comes back. A filiaalnr of -1 means all branches. Any other
    ''' value, including other negatives, filters on that exact branch.
    ''' </summary>
    Public Shared Function GetWebshopsByType(ByVal connectionString As String,
                                              ByVal type As EasyWork.Core.Enums.WebshopTypes,
                                              Optional ByVal voorkeursLeveranciernr As Integer = -1,
                                              Optional ByVal filiaalnr As Integer = -1) As ComponentModel.BindingList(Of DboWebshopVastGegRow)

        ' The list is created before any query runs, so both branches and the Nothing-table case
        ' all return this same object, possibly still empty.
        Dim oResult As New ComponentModel.BindingList(Of DboWebshopVastGegRow)
        '
        Dim oWebshops As System.Data.DataTable
        '
        If filiaalnr = -1 Then
            ' Rows whose wsv_Levnr equals the preferred supplier get Voorkeur 1 and sort first.
            ' The rest follow by description. With the default -1, every row gets 0 unless a row's
            ' wsv_Levnr is -1, so the order is by description alone.
            Dim oCmd As New ExtSqlCommand("SELECT *, CASE WHEN wsv_Levnr = @voorkeur THEN 1 ELSE 0 END AS Voorkeur " &
                                          "FROM WebshopVastGeg WHERE wsv_Actief = 1 AND wsv_Type = @type ORDER BY Voorkeur DESC, wsv_Omschrijving", False, connectionString)
            ' Each name added here must match a placeholder in the SQL text above, so a change to
            ' the query text needs matching changes to these calls.
            oCmd.AddSqlParameter("type", type)
            oCmd.AddSqlParameter("voorkeur", voorkeursLeveranciernr)
            oWebshops = oCmd.GetDataTable()
        Else
            ' This differs from the branch above only by the wsv_Filiaalnr condition, and keeps
            ' the same ordering. For example, filiaalnr 3 with voorkeur 12 returns the active rows
            ' of that type in branch 3, with those whose wsv_Levnr is 12 first and the rest by
            ' wsv_Omschrijving.
            Dim oCmd As New ExtSqlCommand("SELECT *, CASE WHEN wsv_Levnr = @voorkeur THEN 1 ELSE 0 END AS Voorkeur " &
                                          "FROM WebshopVastGeg WHERE wsv_Actief = 1 AND wsv_Type = @type AND wsv_Filiaalnr = @filiaalnr ORDER BY Voorkeur DESC, wsv_Omschrijving", False, connectionString)
            oCmd.AddSqlParameter("filiaalnr", filiaalnr)
            oCmd.AddSqlParameter("type", type)
            oCmd.AddSqlParameter("voorkeur", voorkeursLeveranciernr)
            oWebshops = oCmd.GetDataTable()
        End If
        '
        If oWebshops IsNot Nothing Then
            ' Rows are added in the order the query returned them, so the list keeps the
            ' Voorkeur-then-description sort.
            For Each dr As System.Data.DataRow In oWebshops.Rows
                ' The computed Voorkeur column arrives in the DataRow handed to the mapper, but no
                ' property of this class exposes it.
                oResult.Add(New DboWebshopVastGegRow(dr))
            Next
        End If
        '
        Return oResult
    End Function

    ''' <summary>
    ''' This works like GetWebshopsByType, but across all types except wsv_Type 5. The filiaalnr and
    ''' preferred-supplier rules are the same.
    ''' </summary>
    Public Shared Function GetWebshops(ByVal connectionString As String,
                                       Optional ByVal voorkeursLeveranciernr As Integer = -1,
                                       Optional ByVal filiaalnr As Integer = -1) As ComponentModel.BindingList(Of DboWebshopVastGegRow)

        ' As in GetWebshopsByType, the list exists before the query, so every path returns a list
        ' and never Nothing.
        Dim oResult As New ComponentModel.BindingList(Of DboWebshopVastGegRow)
        '
        Dim oWebshops As System.Data.DataTable
        '
        If filiaalnr = -1 Then
            ' Type 5 is excluded by a literal in the WHERE clause, not by a parameter. Filtering
            ' happens before ordering, so a type 5 row whose wsv_Levnr equals the preferred
            ' supplier is still left out, not just sorted last.
            Dim oCmd As New ExtSqlCommand("SELECT *, CASE WHEN wsv_Levnr = @voorkeur THEN 1 ELSE 0 END AS Voorkeur " &
                                          "FROM WebshopVastGeg WHERE wsv_Actief = 1 AND wsv_Type <> 5 ORDER BY Voorkeur DESC, wsv_Omschrijving", False, connectionString)
            oCmd.AddSqlParameter("voorkeur", voorkeursLeveranciernr)
            oWebshops = oCmd.GetDataTable()
        Else
            ' Only the wsv_Filiaalnr condition and its parameter are added here. Ordering and the
            ' type 5 exclusion match the branch above.
            Dim oCmd As New ExtSqlCommand("SELECT *, CASE WHEN wsv_Levnr = @voorkeur THEN 1 ELSE 0 END AS Voorkeur " &
                                          "FROM WebshopVastGeg WHERE wsv_Actief = 1 AND wsv_Type <> 5 AND wsv_Filiaalnr = @filiaalnr ORDER BY Voorkeur DESC, wsv_Omschrijving", False, connectionString)
            oCmd.AddSqlParameter("filiaalnr", filiaalnr)
            oCmd.AddSqlParameter("voorkeur", voorkeursLeveranciernr)
            oWebshops = oCmd.GetDataTable()
        End If
        '
        If oWebshops IsNot Nothing Then
            ' The returned order is kept, so preferred-supplier rows stay at the front of the
            ' list.
            For Each dr As System.Data.DataRow In oWebshops.Rows
                oResult.Add(New DboWebshopVastGegRow(dr))
            Next
        End If
        '
        Return oResult
    End Function
    ''' <summary>
    ''' Filters on supplier in SQL and on type in memory. There is no preference column, so the
    ''' order is by description only. Returns an empty list, never Nothing, when nothing passes both
    ''' filters.
    ''' </summary>
    Public Shared Function GetWebshopsMetBestelmethodes(ByVal connectionString As String, ByVal leveranciernr As Integer,
                                                        Optional ByVal filiaalnr As Integer = -1) As ComponentModel.BindingList(Of DboWebshopVastGegRow)

        ' The list is returned even when no row survives both the SQL filter and the in-memory
        ' type check.
        Dim oResult As New ComponentModel.BindingList(Of DboWebshopVastGegRow)
        '
        Dim oWebshops As System.Data.DataTable
        '
        If filiaalnr = -1 Then
            ' This query has no wsv_Type condition. Every active webshop of this supplier is
            ' fetched and its type is checked afterwards, per row.
            Dim oCmd As New ExtSqlCommand("SELECT * FROM WebshopVastGeg " &
                                          "WHERE wsv_Actief = 1 AND wsv_Levnr = @leveranciernr " &
                                          "ORDER BY wsv_Omschrijving", False, connectionString)
            oCmd.AddSqlParameter("@leveranciernr", leveranciernr)
            oWebshops = oCmd.GetDataTable()
        Else
            ' The branch filter narrows the SQL result, and the type check that follows still
            ' applies to each row.
            Dim oCmd As New ExtSqlCommand("SELECT * FROM WebshopVastGeg " &
                                          "WHERE wsv_Actief = 1 AND wsv_Levnr = @leveranciernr AND wsv_Filiaalnr = @filiaalnr " &
                                          "ORDER BY wsv_Omschrijving", False, connectionString)
            oCmd.AddSqlParameter("@filiaalnr", filiaalnr)
            oCmd.AddSqlParameter("@leveranciernr", leveranciernr)
            oWebshops = oCmd.GetDataTable()
        End If
        '
        If oWebshops IsNot Nothing Then
            ' Each fetched row goes through the WebshopBestelTypes check before it can reach the
            ' result.
            For Each dr As System.Data.DataRow In oWebshops.Rows
                ' The row is mapped first so that its wsv_Type can be read as a Short through the
                ' property and passed to Enum.IsDefined.
                Dim objData = New DboWebshopVastGegRow(dr)
                '
                '   Als wsv_Type in WebshopBestelTypes bestaat, voeg toe aan resultaat
                '
                If [Enum].IsDefined(GetType(EasyWork.Core.Enums.WebshopBestelTypes), objData.wsv_Type) Then
                    ' Only rows whose wsv_Type value is a named member of WebshopBestelTypes are
                    ' kept, in SQL order. For example, if rows come back with types 1, 4 and 9 and
                    ' only 1 and 4 are defined, the result holds those two rows, sorted by
                    ' description.
                    oResult.Add(objData)
                End If
            Next
        End If
        '
        Return oResult
    End Function
    '
    Public Shared Function GetWebshopById(ByVal connectionString As String, ByVal filiaalnr As Integer, ByVal webshopId As Integer) As DboWebshopVastGegRow
        ' Filiaalnr and WebshopID together select the row. Only the first matching row is used,
        ' and Nothing is returned when there is none. Unlike the list queries, this one also
        ' returns inactive webshops.
        Dim oResult As DboWebshopVastGegRow = Nothing
        '
        Dim cmd As New ExtSqlCommand("SELECT * FROM WebshopVastGeg WHERE [wsv_Filiaalnr] = @filiaalnr AND [wsv_WebshopID] = @webshopid", False, connectionString)
        ' Both keys are required and are never skipped, so no single parameter value widens this
        ' lookup the way -1 does in the list queries.
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@webshopid", webshopId)
        '
        Dim dr As DataRow = cmd.GetFirstDataRow()
        ' Callers get Nothing when no row matches and must check for it before reading any
        ' property.
        If dr IsNot Nothing Then
            oResult = New DboWebshopVastGegRow(dr)
        End If
        '
        Return oResult
        '
    End Function
    ''' <summary>
    ''' The result depends only on whether a matching row exists. Here any negative filiaalnr or
    ''' supplier number skips that filter, not just -1.
    ''' </summary>
    Public Shared Function IsWebshopTypeActive(ByVal connectionString As String, ByVal type As EasyWork.Core.Enums.WebshopTypes,
                                               Optional ByVal voorkeursLeveranciernr As Integer = -1, Optional ByVal filiaalnr As Integer = -1) As Boolean
        ' The command starts with empty text. Each condition and its parameter are added together
        ' below, so a parameter is registered only when its placeholder is in the text.
        Dim oSelect As New ExtSqlCommand("", False, connectionString)
        Dim cmdText As String = ""
        ' Each AddStr call extends cmdText in place. The later AND fragments bring their own
        ' leading space.
        MainLib.AddStr(cmdText, "SELECT     wsv_Actief")
        MainLib.AddStr(cmdText, "FROM         WebshopVastGeg")
        MainLib.AddStr(cmdText, "WHERE     (wsv_Type = @type) AND (wsv_Actief = 1)")
        ' The type and active conditions are always present. Only the branch and supplier filters
        ' are optional.
        oSelect.AddSqlParameter("@type", type)
        '
        If filiaalnr > -1 Then
            MainLib.AddStr(cmdText, " AND (wsv_Filiaalnr = @filiaalnr)")
            oSelect.AddSqlParameter("@filiaalnr", filiaalnr)
        End If
        ' Unlike GetWebshopsByType, where the supplier only moves rows to the front, here a
        ' supplier number of 0 or more restricts which rows count. With supplier 12, a type active
        ' only for supplier 8 gives False.
        If voorkeursLeveranciernr > -1 Then
            MainLib.AddStr(cmdText, " AND (wsv_Levnr = @levnr)")
            oSelect.AddSqlParameter("@levnr", voorkeursLeveranciernr)
        End If
        ' The command was created with empty text and its parameters were added as the conditions
        ' were appended. The text must be assigned here, before the query runs.
        oSelect.CommandText = cmdText
        '
        If oSelect.GetFirstDataRow Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns True when at least one row was updated, and False when no webshop matches the branch
    ''' and ID.
    ''' </summary>
    Public Shared Function SetWebshopKlantnr(ByVal connectionString As String, ByVal filiaalnr As Integer, ByVal webshopID As Integer, ByVal klantnr As Integer) As Boolean
        ' The statement sets only wsv_Klantnr, on every row that has both this filiaalnr and this
        ' webshop ID.
        Dim cmd As New ExtSqlCommand("UPDATE WebshopVastGeg SET wsv_Klantnr = @klantnr WHERE wsv_Filiaalnr = @filiaalnr AND wsv_WebshopID = @webshopID", False, connectionString)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@webshopID", webshopID)
        cmd.AddSqlParameter("@klantnr", klantnr)
        '
        Return cmd.ExecuteNonQuery() > 0
    End Function
    ''' <summary>
    ''' Returns the mapped class itself. It reads no instance state and runs no query.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboWebshopVastGegRow)
    End Function

    ''' <summary>
    ''' Every property passes its own column name to the typed base accessors and the same text to
    ''' NotifyPropertyChanged. The string must therefore match both the table column and the
    ''' property name, or reads fail and bound controls miss the change.
    ''' </summary>
    Public Property wsv_Filiaalnr As Short
        Get
            Return MyBase.GetShortValue("wsv_Filiaalnr")
        End Get
        Set(value As Short)
            ' Each setter writes and raises PropertyChanged only when the value differs, so
            ' re-assigning the current value causes no change notification. Every column property
            ' below follows the same pattern.
            If MyBase.GetShortValue("wsv_Filiaalnr") <> value Then
                MyBase.SetShortValue("wsv_Filiaalnr", value)
                MyBase.NotifyPropertyChanged("wsv_Filiaalnr")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Together with wsv_Filiaalnr, this is the key pair that GetWebshopById and SetWebshopKlantnr
    ''' match on.
    ''' </summary>
    Public Property wsv_WebshopID As Integer
        Get
            Return MyBase.GetIntegerValue("wsv_WebshopID")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("wsv_WebshopID") <> value Then
                MyBase.SetIntegerValue("wsv_WebshopID", value)
                MyBase.NotifyPropertyChanged("wsv_WebshopID")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the column the list queries and IsWebshopTypeActive compare with the supplier
    ''' number, either to sort preferred rows first or to filter on them.
    ''' </summary>
    Public Property wsv_Levnr As Integer
        Get
            Return MyBase.GetIntegerValue("wsv_Levnr")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("wsv_Levnr") <> value Then
                MyBase.SetIntegerValue("wsv_Levnr", value)
                MyBase.NotifyPropertyChanged("wsv_Levnr")
            End If
        End Set
    End Property
    Public Property wsv_ArtGroep As Integer
        Get
            Return MyBase.GetIntegerValue("wsv_ArtGroep")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("wsv_ArtGroep") <> value Then
                MyBase.SetIntegerValue("wsv_ArtGroep", value)
                MyBase.NotifyPropertyChanged("wsv_ArtGroep")
            End If
        End Set
    End Property
    ''' <summary>
    ''' All three webshop list queries sort on this column, after Voorkeur where that column is
    ''' computed.
    ''' </summary>
    Public Property wsv_Omschrijving As String
        Get
            Return MyBase.GetStringValue("wsv_Omschrijving")
        End Get
        Set(value As String)
            ' VB's <> treats Nothing and an empty string as equal, so replacing one with the other
            ' neither writes nor notifies. The same holds for every String property of this class.
            If MyBase.GetStringValue("wsv_Omschrijving") <> value Then
                MyBase.SetStringValue("wsv_Omschrijving", value)
                MyBase.NotifyPropertyChanged("wsv_Omschrijving")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored as Short. GetWebshopsMetBestelmethodes passes this value directly to Enum.IsDefined
    ''' for WebshopBestelTypes.
    ''' </summary>
    Public Property wsv_Type As Short
        Get
            Return MyBase.GetShortValue("wsv_Type")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_Type") <> value Then
                MyBase.SetShortValue("wsv_Type", value)
                MyBase.NotifyPropertyChanged("wsv_Type")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The list queries and IsWebshopTypeActive select only rows where this column is 1.
    ''' GetWebshopById ignores it.
    ''' </summary>
    Public Property wsv_Actief As Boolean
        Get
            Return MyBase.GetBooleanValue("wsv_Actief")
        End Get
        Set(value As Boolean)
            If MyBase.GetBooleanValue("wsv_Actief") <> value Then
                MyBase.SetBooleanValue("wsv_Actief", value)
                MyBase.NotifyPropertyChanged("wsv_Actief")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Although this property is a String, SetWebshopKlantnr writes the column from an Integer
    ''' parameter.
    ''' </summary>
    Public Property wsv_Klantnr As String
        Get
            Return MyBase.GetStringValue("wsv_Klantnr")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("wsv_Klantnr") <> value Then
                MyBase.SetStringValue("wsv_Klantnr", value)
                MyBase.NotifyPropertyChanged("wsv_Klantnr")
            End If
        End Set
    End Property
    Public Property wsv_Gebruikersnaam As String
        Get
            Return MyBase.GetStringValue("wsv_Gebruikersnaam")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("wsv_Gebruikersnaam") <> value Then
                MyBase.SetStringValue("wsv_Gebruikersnaam", value)
                MyBase.NotifyPropertyChanged("wsv_Gebruikersnaam")
            End If
        End Set
    End Property
    Public Property wsv_Wachtwoord As String
        Get
            Return MyBase.GetStringValue("wsv_Wachtwoord")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("wsv_Wachtwoord") <> value Then
                MyBase.SetStringValue("wsv_Wachtwoord", value)
                MyBase.NotifyPropertyChanged("wsv_Wachtwoord")
            End If
        End Set
    End Property
    Public Property wsv_URL As String
        Get
            Return MyBase.GetStringValue("wsv_URL")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("wsv_URL") <> value Then
                MyBase.SetStringValue("wsv_URL", value)
                MyBase.NotifyPropertyChanged("wsv_URL")
            End If
        End Set
    End Property
    Public Property wsv_URL2 As String
        Get
            Return MyBase.GetStringValue("wsv_URL2")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("wsv_URL2") <> value Then
                MyBase.SetStringValue("wsv_URL2", value)
                MyBase.NotifyPropertyChanged("wsv_URL2")
            End If
        End Set
    End Property
    Public Property wsv_ArtGroepwijzigen As Short
        Get
            Return MyBase.GetShortValue("wsv_ArtGroepwijzigen")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_ArtGroepwijzigen") <> value Then
                MyBase.SetShortValue("wsv_ArtGroepwijzigen", value)
                MyBase.NotifyPropertyChanged("wsv_ArtGroepwijzigen")
            End If
        End Set
    End Property
    Public Property wsv_Prijswijzigen As Short
        Get
            Return MyBase.GetShortValue("wsv_Prijswijzigen")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_Prijswijzigen") <> value Then
                MyBase.SetShortValue("wsv_Prijswijzigen", value)
                MyBase.NotifyPropertyChanged("wsv_Prijswijzigen")
            End If
        End Set
    End Property
    Public Property wsv_BrutoOfAdviesprijs As Short
        Get
            Return MyBase.GetShortValue("wsv_BrutoOfAdviesprijs")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_BrutoOfAdviesprijs") <> value Then
                MyBase.SetShortValue("wsv_BrutoOfAdviesprijs", value)
                MyBase.NotifyPropertyChanged("wsv_BrutoOfAdviesprijs")
            End If
        End Set
    End Property
    Public Property wsv_BTWCode As Short
        Get
            Return MyBase.GetShortValue("wsv_BTWCode")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_BTWCode") <> value Then
                MyBase.SetShortValue("wsv_BTWCode", value)
                MyBase.NotifyPropertyChanged("wsv_BTWCode")
            End If
        End Set
    End Property
    Public Property wsv_KodeVoorraad As Short
        Get
            Return MyBase.GetShortValue("wsv_KodeVoorraad")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_KodeVoorraad") <> value Then
                MyBase.SetShortValue("wsv_KodeVoorraad", value)
                MyBase.NotifyPropertyChanged("wsv_KodeVoorraad")
            End If
        End Set
    End Property
    Public Property wsv_ArtNrsOvernemen As Short
        Get
            Return MyBase.GetShortValue("wsv_ArtNrsOvernemen")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_ArtNrsOvernemen") <> value Then
                MyBase.SetShortValue("wsv_ArtNrsOvernemen", value)
                MyBase.NotifyPropertyChanged("wsv_ArtNrsOvernemen")
            End If
        End Set
    End Property
    Public Property wsv_OmschrijvingOvernemen As Short
        Get
            Return MyBase.GetShortValue("wsv_OmschrijvingOvernemen")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("wsv_OmschrijvingOvernemen") <> value Then
                MyBase.SetShortValue("wsv_OmschrijvingOvernemen", value)
                MyBase.NotifyPropertyChanged("wsv_OmschrijvingOvernemen")
            End If
        End Set
    End Property
    Public Property wsv_ArtNrArbeid As Integer
        Get
            Return MyBase.GetIntegerValue("wsv_ArtNrArbeid")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("wsv_ArtNrArbeid") <> value Then
                MyBase.SetIntegerValue("wsv_ArtNrArbeid", value)
                MyBase.NotifyPropertyChanged("wsv_ArtNrArbeid")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Date values are compared exactly, so a value that differs by a single tick still counts as a
    ''' change and raises PropertyChanged.
    ''' </summary>
    Public Property TmsUpdate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As Date)
            If MyBase.GetDateTimeValue("TmsUpdate") <> value Then
                MyBase.SetDateTimeValue("TmsUpdate", value)
                MyBase.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property
    Public Property TmsCreate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsCreate")
        End Get
        Set(value As Date)
            If MyBase.GetDateTimeValue("TmsCreate") <> value Then
                MyBase.SetDateTimeValue("TmsCreate", value)
                MyBase.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read and written as Short, like the other Short columns, through the same change-only setter
    ''' pattern.
    ''' </summary>
    Public Property Uid As Short
        Get
            Return MyBase.GetShortValue("Uid")
        End Get
        Set(value As Short)
            If MyBase.GetShortValue("Uid") <> value Then
                MyBase.SetShortValue("Uid", value)
                MyBase.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property



    ''' <summary>
    ''' Builds an instance without a source DataRow. The shared lookup functions never use this
    ''' constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Wraps an existing DataRow. All the lookup functions above build their results this way.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class
''' <summary>
''' Row mapper for the PLijstlayoutSoort table.
''' </summary>
<Serializable()>
Public Class DboPLijstlayoutSoort
    Inherits ExtDataRowMapper(Of DboPLijstlayoutSoort)
    ' 
    '-----------------------------------------------------------------------------
    ' DB Function
    '-----------------------------------------------------------------------------
    Public Shared Function GetLijstLayoutSoorten(ByVal connectionString As String) As List(Of DboPLijstlayoutSoort)
        ' Returns every layout kind sorted by description, with no filter on any column. The list
        ' is empty when no table comes back.
        Dim oResult As New List(Of DboPLijstlayoutSoort)
        '
        Dim oLayoutSoorten As System.Data.DataTable
        '
        Dim oCmd As New ExtSqlCommand("SELECT * FROM PLijstlayoutSoort ORDER BY plls_Omschrijving", False, connectionString)
        ' GetDataTable may give Nothing. The loop below is then skipped and the empty list is
        ' returned.
        oLayoutSoorten = oCmd.GetDataTable()
        '
        If oLayoutSoorten IsNot Nothing Then
            ' Rows are added in plls_Omschrijving order. The result is a plain List, so later
            ' changes to it raise no list-change events.
            For Each dr As System.Data.DataRow In oLayoutSoorten.Rows
                oResult.Add(New DboPLijstlayoutSoort(dr))
            Next
        End If
        '
        Return oResult
    End Function
    ''' <summary>
    ''' Values are read and written by the column name plls_Soort, which must match the table
    ''' column.
    ''' </summary>
    Public Property plls_Soort As String
        Get
            Return MyBase.GetStringValue("plls_Soort")
        End Get
        Set(value As String)
            ' Here String.Equals is case-sensitive and distinguishes Nothing from an empty string,
            ' unlike the VB <> used in DboWebshopVastGegRow. OverwriteMode forces the write and
            ' the PropertyChanged event even when the value is unchanged.
            If Not (String.Equals(MyBase.GetStringValue("plls_Soort"), value) = True) Or MyBase.OverwriteMode Then
                ' VB's Or evaluates both operands. For example, with "A" stored, setting "a"
                ' writes because the ordinal comparison differs. Setting "A" again writes only
                ' when OverwriteMode is True.
                MyBase.SetStringValue("plls_Soort", value)
                MyBase.NotifyPropertyChanged("plls_Soort")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This holds the description text that GetLijstLayoutSoorten sorts on.
    ''' </summary>
    Public Property plls_Omschrijving As String
        Get
            Return MyBase.GetStringValue("plls_Omschrijving")
        End Get
        Set(value As String)
            ' The same comparison and OverwriteMode rule as plls_Soort apply here.
            If Not (String.Equals(MyBase.GetStringValue("plls_Omschrijving"), value) = True) Or MyBase.OverwriteMode Then
                ' With OverwriteMode True, re-assigning the current description still writes it
                ' and raises PropertyChanged.
                MyBase.SetStringValue("plls_Omschrijving", value)
                MyBase.NotifyPropertyChanged("plls_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds an instance without a source DataRow. GetLijstLayoutSoorten uses only the DataRow
    ''' constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' GetLijstLayoutSoorten builds each item through this constructor, one per row of the returned
    ''' table.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class
