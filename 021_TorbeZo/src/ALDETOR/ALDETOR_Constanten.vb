' Loads, generates and moves the field constants kept in the CConstanten database table. Prepare
' and the default ConstantTable property read one table's CConstanten rows into the in-memory
' ALDETOR_Constants cache, where each field gets an ALDETOR_ConstantRow filled by late binding,
' either from its own columns or copied from another field it refers to. VulTabelConstanten walks
' the database schema, inserts default rows for columns that have none and reports constants whose
' field or table is gone. SaveToFile and LoadFromFile copy the whole CConstanten table to and from
' an XML file. All database work uses the connection given to the constructor, whose SqlConnection
' must be open for the readers and the transaction used here.
Namespace ALDETOR
Public Class ALDETOR_Constanten
    ''' <summary>
    ''' Chooses which sp_tables TABLE_TYPE StartVullenConstanten processes: Table selects "TABLE"
    ''' and any other value selects "VIEW".
    ''' </summary>
    Public Enum ItemKind
        View
        Table
    End Enum
    Private m_rowToShow As DataRow
    Private m_Connection As ALDETOR_DBConnection
    ''' <summary>
    ''' Cache of constant tables keyed by table name; PrepareTable fills it, Prepare and
    ''' ResetConstantenMemory empty it, and the Constanten property can replace it.
    ''' </summary>
    Private m_Constanten As ALDETOR_Constants
    Private DsFields As ALDETOR_DataSet
    Private DsTables As ALDETOR_DataSet
    Private m_TabelNaam As String
 

    Sub New(ByVal pConnection As ALDETOR_DBConnection)
        m_Connection = pConnection
        m_Constanten = New ALDETOR_Constants()
        DsFields = New ALDETOR_DataSet()
        DsTables = New ALDETOR_DataSet()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, before the schema scan, because the
    ''' scan writes new rows into CConstanten.
    ''' </summary>
    Public Sub VulTabelConstanten(ByVal pItem As ALDETOR_Constanten.ItemKind, ByVal productName As String)
        If MsgBox("Weet u zeker dat u wilt starten met het vullen van de constanten?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, productName) = MsgBoxResult.Yes Then
            StartVullenConstanten(pItem)
        End If
    End Sub

    ''' <summary>
    ''' Clears the cache and loads a fixed list of tables up front; any other table is loaded the
    ''' first time ConstantTable asks for it. A table with no CConstanten rows is not added to the
    ''' cache.
    ''' </summary>
    Public Sub Prepare()
        m_Constanten.Clear()

        PrepareTable("Relaties")
        PrepareTable("RelClusters")
        PrepareTable("RelKlanten")
        PrepareTable("RelLeveranciers")
        PrepareTable("ArtikelStam")
        PrepareTable("ArtikelgroepStam")
        PrepareTable("OrderHeader")
        PrepareTable("OrderDetail")
        PrepareTable("BestelOrderHeader")
        PrepareTable("BestelOrderDetail")
        PrepareTable("GoedOntHeader")
        PrepareTable("GoedOntDetail")
       
    End Sub

    ''' <summary>
    ''' Setting this swaps the cache that ConstantTable and PrepareTable use, and the new object is
    ''' also the one Prepare will clear.
    ''' </summary>
    Public WriteOnly Property Constanten() As ALDETOR_Constants
        Set(ByVal Value As ALDETOR_Constants)
            m_Constanten = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns cs_Tabelnaam from the row BuildDataRow yields for the trimmed field name, or "" when
    ''' there is none; quotes are doubled, so a name like O'Neil stays a single SQL literal.
    ''' </summary>
    Public Function GetTablename(ByVal pVeldnaam As String) As String
        Dim Ss As String = ""
        AddStr(Ss, "Select cs_Tabelnaam from Cconstanten")
        AddStr(Ss, "Where cs_Veldnaam = '" + pVeldnaam.Trim().Replace("'", "''") + "'")

        Dim Dr As DataRow = BuildDataRow(Ss, m_Connection)
        If Not Dr Is Nothing Then
            GetTablename = Dr("cs_Tabelnaam").ToString()
        Else
            GetTablename = ""
        End If
    End Function

    ''' <summary>
    ''' Default property, so constants("OrderHeader") returns that table's constants. On a cache
    ''' miss it calls PrepareTable; if that finds no rows it returns False and the property yields
    ''' Nothing without a message. The message appears only if preparing succeeded and the lookup
    ''' still fails.
    ''' </summary>
    Default Public ReadOnly Property ConstantTable(ByVal pTablename As String) As ALDETOR_ConstantTable
        Get
            ConstantTable = Nothing
            ' After trimming, "OrderHeader " and "OrderHeader" hit the same cache entry, and
            ' PrepareTable receives the trimmed name.
            pTablename = pTablename.Trim()
            Dim Tbl As ALDETOR_ConstantTable = m_Constanten.Item(pTablename)

            'controleren of de betreffende tabel bestaat zo niet dan aanmaken
            If Tbl Is Nothing AndAlso PrepareTable(pTablename) Then
                Tbl = m_Constanten.Item(pTablename)
                If Tbl Is Nothing Then
                    MsgBox("Table " + pTablename + " niet gevonden in constanten tabel", MsgBoxStyle.Critical)
                    Exit Property
                End If
            End If

            ConstantTable = Tbl
        End Get
    End Property

    ''' <summary>
    ''' Writes every CConstanten row to an XML file with the schema included, so LoadFromFile's
    ''' ReadXml can restore the column types. An empty argument prompts for a path, and an empty
    ''' answer cancels.
    ''' </summary>
    Public Sub SaveToFile(Optional ByVal pPathAndFilename As String = "")

        Dim LocalAldetorDs As New TorbeZo.ALDETOR.ALDETOR_DataSet

        Dim LocalPathAndFilename As String
        If pPathAndFilename = "" Then
            LocalPathAndFilename = InputBox("Geef het path incl naam voor de constantenfile")
        Else
            LocalPathAndFilename = pPathAndFilename
        End If

        If LocalPathAndFilename = "" Then Exit Sub
        ' Loads all rows under the table name CConstanten, which the record-count message and
        ' LoadFromFile's lookup by name rely on.
        LocalAldetorDs.OpenTable("Select * From CConstanten", m_Connection, "CConstanten", False, False)
        'controle op bestaan bestand
        If Len(Trim(Dir(LocalPathAndFilename))) > 0 Then
            ' An existing file is deleted only after confirmation; declining stops the save before
            ' anything is written.
            If MsgBox("Let op: de file bestaat al!" + vbCrLf + "Deleten?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Kill(LocalPathAndFilename)
            Else
                MsgBox("Saven gestopt!")
                Exit Sub
            End If
        End If

        LocalAldetorDs.Ds.WriteXml(LocalPathAndFilename, XmlWriteMode.WriteSchema)
        If Err.Number <> 0 Then
            MsgBox("Er is een fout opgetreden:" + vbCrLf + "Error nummer: " + CStr(Err.Number) + vbCrLf + "Error beschrijving: " + Err.Description, MsgBoxStyle.Critical)
        Else
            MsgBox("File " + LocalPathAndFilename + " gesaved..." + vbCrLf + "Aantal records: " + CStr(LocalAldetorDs("CConstanten").Rows.Count))
        End If

        LocalAldetorDs = Nothing

    End Sub

    ''' <summary>
    ''' Replaces every CConstanten row with the rows of an XML file, such as one written by
    ''' SaveToFile. When the file's first table has no rows, nothing is deleted.
    ''' </summary>
    Public Sub LoadFromFile()
        Dim LocalAldetorDs As New TorbeZo.ALDETOR.ALDETOR_DataSet

        Dim LocalPathAndFilename As String = InputBox("Geef het path incl naam voor de constantenfile")
        If LocalPathAndFilename = "" Then Exit Sub
        LocalAldetorDs.Ds.ReadXml(LocalPathAndFilename, XmlReadMode.Auto)
        If LocalAldetorDs(0).Rows.Count > 0 Then
            ' The delete and the inserts share one transaction, so a failed insert also undoes the
            ' delete and the table is never left empty. SqlClient requires every command on a
            ' connection with an open local transaction to carry that transaction, hence the
            ' assignments to the select and insert commands.
            Dim LocalTransaction As SqlClient.SqlTransaction = m_Connection.SqlConnection.BeginTransaction()
            Try
                Dim LocalDeleteCommand As New SqlClient.SqlCommand("delete from CCOnstanten", m_Connection.SqlConnection, LocalTransaction)
                LocalDeleteCommand.ExecuteNonQuery()
                Dim LocalDataAdapter As New SqlClient.SqlDataAdapter("Select * From CConstanten", m_Connection.SqlConnection)
                Dim LocalCommandBuilder As New SqlClient.SqlCommandBuilder(LocalDataAdapter)
                LocalDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
                LocalDataAdapter.SelectCommand.Transaction = LocalTransaction
                LocalDataAdapter.InsertCommand = LocalCommandBuilder.GetInsertCommand()
                LocalDataAdapter.InsertCommand.Transaction = LocalTransaction
                ' Rows loaded by ReadXml are in the Added state, so Update issues only the
                ' generated INSERT for each of them; no update or delete commands are needed.
                LocalDataAdapter.Update(LocalAldetorDs.Ds, LocalAldetorDs(0).TableName)
                LocalTransaction.Commit()
            Catch
                ' Rolling back and then rethrowing passes the original exception to the caller
                ' while the old rows stay in place.
                LocalTransaction.Rollback()
                Throw
            End Try
        End If

       
        If Err.Number <> 0 Then
            MsgBox("Er is een fout opgetreden:" + vbCrLf + "Error nummer: " + CStr(Err.Number) + vbCrLf + "Error beschrijving: " + Err.Description, MsgBoxStyle.Critical)
        Else
            MsgBox("File " + LocalPathAndFilename + " gesaved..." + vbCrLf + "Aantal records: " + CStr(LocalAldetorDs("CConstanten").Rows.Count))
        End If

    End Sub

    Public Property RowToShow() As DataRow
        Get
            Return m_rowToShow
        End Get
        Set(ByVal Value As DataRow)
            m_rowToShow = Value
        End Set
    End Property



    Public ReadOnly Property DatabaseNaam() As String

        Get
            Return m_Connection.DatabaseName
        End Get
    End Property


    Public ReadOnly Property TabelNaam() As String
        Get
            Return m_TabelNaam
        End Get
    End Property

    ''' <summary>
    ''' Prepare also clears the collection, so the result is the fixed set of tables reloaded from
    ''' the database.
    ''' </summary>
    Public Sub ResetConstantenMemory()
        'Herstelt beide constanten in het memory
        m_Constanten.Clear()

        Prepare()
    End Sub


    ''' <summary>
    ''' Reads one table's CConstanten rows into a new ALDETOR_ConstantTable added to m_Constanten.
    ''' Returns True only when at least one row was found; an empty name or no rows leaves the
    ''' result False and adds nothing.
    ''' </summary>
    Private Function PrepareTable(ByVal pTableFreek As String) As Boolean
        If pTableFreek <> "" Then
            ''************************************* Uitlezen van de constanten *************************************
            Dim ConstantentabelString As String = ""
            AddStr(ConstantentabelString, "SELECT     cs_DatabaseNaam, cs_TabelNaam, cs_AlsVeldnaam, cs_VeldNaam, cs_ConstanteType, cs_Alignment, cs_Categorie, cs_VeldNummer, cs_VeldSoort, cs_Omschrijving, ")
            AddStr(ConstantentabelString, "                      cs_FormatString, cs_CustomFilterString, cs_DataType, cs_A_TextStyle, cs_AllowNegative, ")
            AddStr(ConstantentabelString, "                      cs_DefaultValue, cs_UseMinMaxValues, cs_MaxValue, cs_MinValue, cs_MaxLength, cs_NrOfDecimals,  cs_AllowSpace, ")
            AddStr(ConstantentabelString, "     cs_A_TextSelectTextOnFocus, cs_ToolTip, cs_MagTotaliseren,")
            AddStr(ConstantentabelString, "  cs_LinkTable, cs_LinkField, cs_LinkKeyField,cs_LinkUseForValidate,cs_LinkNotFoundText, cs_AtlSearchWindow")
            AddStr(ConstantentabelString, "    FROM CConstanten")
            ' Tables whose name starts with STND are never loaded, so ConstantTable always yields
            ' Nothing for them.
            AddStr(ConstantentabelString, "WHERE     (NOT (cs_TabelNaam LIKE 'STND%'))")
            AddStr(ConstantentabelString, "And cs_TabelNaam = '" + pTableFreek.Replace("'", "''") + "'")

            Dim LocalDS As New TorbeZo.ALDETOR.ALDETOR_DataSet(m_Connection)
            Dim ConstantenCommandBuilder As New SqlClient.SqlCommandBuilder
            ' Maak het select command 
            Dim oConstantenCmd As New SqlClient.SqlCommand
            Dim DR As SqlClient.SqlDataReader = Nothing
            Try
                oConstantenCmd.CommandType = CommandType.Text
                oConstantenCmd.CommandText = ConstantentabelString
                oConstantenCmd.Connection = m_Connection.SqlConnection
                DR = oConstantenCmd.ExecuteReader

                'Vullen dataset 
                LocalDS.AddDataSqlDataReader(DR, "Constanten")
            Catch ex As SqlClient.SqlException
                ' Only SqlException is wrapped, with its error number added to the message; the
                ' Finally block closes the reader in every case.
                Throw New Exception("Error in ALDETOR_DataSet during fill." + vbCrLf + ex.Number.ToString + ", " + ex.Message, ex)
            Finally
                If Not DR Is Nothing Then DR.Close()
            End Try

            ' Samenstellen van de constantentabel. Er wordt bij elke tabel 1*  de ConstantTable functie aangeroepen en daarmee wordt bekeken of de tabel al aanwezig is. 
            If LocalDS("Constanten").Rows.Count > 0 Then
                Dim ConstantRow As DataRow
                Dim CurrentConstantRow As ALDETOR_ConstantRow
                Dim CurrentDataColumn As DataColumn
                Dim VeldnaamKomma As String

                Dim VeldnaamOpSplitten(1) As String
                Dim AlsVeldConstantRow As ALDETOR_ConstantRow

                ' The table is added before its rows are filled, so a reference back to this table
                ' through ConstantTable finds it in the cache instead of preparing it again.
                Dim NieuweConstantTable As ALDETOR_ConstantTable = m_Constanten.Add(pTableFreek)

                For Each ConstantRow In LocalDS("Constanten").Rows
                    CurrentConstantRow = NieuweConstantTable.Add(CStr(ConstantRow("cs_VeldNaam")))

                    ' cs_AlsVeldnaam names another field as "Table,Field". When it is blank, the
                    ' row is filled from its own columns; otherwise most settings are copied from
                    ' that field. For example, "Relaties,Naam" copies from field Naam of table
                    ' Relaties.
                    VeldnaamKomma = Trim(CStr(ConstantRow("cs_AlsVeldnaam")))
                    If VeldnaamKomma = "" Then
                        For Each CurrentDataColumn In LocalDS("Constanten").Columns
                            ' Right(name, len - 3) strips the "cs_" prefix, so "cs_A_TextStyle"
                            ' sets the property A_TextStyle by late binding. Every selected column
                            ' needs a property of that name on ALDETOR_ConstantRow.
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, ConstantRow(CurrentDataColumn.ColumnName))
                        Next
                    Else

                        VeldnaamOpSplitten = Split(VeldnaamKomma, ",")

                        ' These own values are read before the copy because the copy overwrites
                        ' the same properties; afterwards they are put back when not blank.
                        Dim varCategorie As String = ConstantRow("cs_Categorie").ToString
                        Dim varOmschrijving As String = ConstantRow("cs_Omschrijving").ToString
                        Dim varTooltip As String = ConstantRow("cs_Tooltip").ToString
                        Dim varConstanteType As Integer = CInt(ConstantRow("cs_ConstanteType"))

                        Dim varLinktable As String = ConstantRow("cs_LinkTable").ToString
                        Dim varLinkfield As String = ConstantRow("cs_LinkField").ToString
                        Dim varLinkKeyField As String = ConstantRow("cs_LinkKeyField").ToString
                        Dim varLinkNotFound As String = ConstantRow("cs_LinkNotFoundText").ToString
                        Dim varATLSearchWindow As String = ConstantRow("cs_AtlSearchWindow").ToString

                        'voor het Constanten veld 
                        AlsVeldConstantRow = Nothing
                        ' Looking the table up through ConstantTable can call PrepareTable
                        ' recursively for the referenced table. If that table or field is not
                        ' found, AlsVeldConstantRow stays Nothing, nothing is copied, and only the
                        ' own values set below apply.
                        Dim AlsVeldTabel As ALDETOR_ConstantTable = ConstantTable(VeldnaamOpSplitten(0))
                        If Not AlsVeldTabel Is Nothing Then AlsVeldConstantRow = AlsVeldTabel(VeldnaamOpSplitten(1))

                        'vullen van de alsveldnaam gelijk maken aan de inhoud van de Constantentabel
                        For Each CurrentDataColumn In LocalDS("Constanten").Columns
                            ' The identity columns (database, table, field name and
                            ' cs_AlsVeldnaam) are skipped, so the row keeps its own identity;
                            ' every other property is read by name from the referenced row and
                            ' written to this one.
                            If (Not AlsVeldConstantRow Is Nothing) And (CurrentDataColumn.ColumnName <> "cs_DatabaseNaam") And (CurrentDataColumn.ColumnName <> "cs_TabelNaam") And (CurrentDataColumn.ColumnName <> "cs_VeldNaam") And (CurrentDataColumn.ColumnName <> "cs_AlsVeldnaam") Then
                                CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, CallByName(AlsVeldConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Get))
                            End If
                        Next
                        'overschrijven van de constantentriepel
                        CurrentDataColumn = LocalDS("constanten").Columns("cs_ConstanteType")
                        ' ConstanteType always comes from the row itself, even when it is 0. The
                        ' remaining own values override the copy only when non-blank, so an empty
                        ' tooltip keeps the referenced field's tooltip.
                        CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varConstanteType)

                        If varCategorie.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_Categorie")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varCategorie)
                        End If

                        If varOmschrijving.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_Omschrijving")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varOmschrijving)
                        End If

                        If varTooltip.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_Tooltip")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varTooltip)
                        End If

                        If varLinktable.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_LinkTable")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varLinktable)
                        End If

                        If varLinkfield.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_LinkField")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varLinkfield)
                        End If

                        If varLinkKeyField.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_LinkKeyField")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varLinkKeyField)
                        End If

                        If varLinkNotFound.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_LinkNotFoundText")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varLinkNotFound)
                        End If

                        If varATLSearchWindow.Trim <> "" Then
                            CurrentDataColumn = LocalDS("constanten").Columns("cs_AtlSearchWindow")
                            CallByName(CurrentConstantRow, Right(CurrentDataColumn.ColumnName, CurrentDataColumn.ColumnName.Length - 3), CallType.Let, varATLSearchWindow)
                        End If

                    End If
                Next
                NieuweConstantTable = Nothing
                PrepareTable = True
            End If
            oConstantenCmd = Nothing
            DR = Nothing
        End If

    End Function
    ''' <summary>
    ''' Scans every table or view that sp_tables returns. For each qualifying column it makes sure a
    ''' CConstanten row exists, then it collects constants with cs_ConstanteType 0 whose field or
    ''' table no longer exists and shows them in one message.
    ''' </summary>
    Private Sub StartVullenConstanten(ByVal pItem As ItemKind)
        ' This fixed name is passed to CheckRecConstanten as the database name, so every row it
        ' looks up or creates uses it as cs_DatabaseNaam.
        Dim _ProductName As String = "ATLEp_Development"

        Dim ConstantentabelCommandbuilder As New SqlClient.SqlCommandBuilder
        ' Maak het select command 
        Dim SelectTableCmd As New SqlClient.SqlCommand
        Dim DR As SqlClient.SqlDataReader
        Dim TableDs As New ALDETOR_DataSet(m_Connection)
        Dim FieldDs As New ALDETOR_DataSet(m_Connection)

        SelectTableCmd.CommandType = CommandType.StoredProcedure
        SelectTableCmd.CommandText = "sp_tables"
        SelectTableCmd.Connection = m_Connection.SqlConnection
        DR = SelectTableCmd.ExecuteReader
        'Vullen dataset 

        TableDs.AddDataSqlDataReader(DR, "Tables")
        DR.Close()
        DR = Nothing

        ' An empty result from sp_tables stops the scan before anything is written.
        If TableDs(0).Rows.Count < 1 Then
            MsgBox("CConstanten:VulTabelConstanten: Er zijn geen tabellen gevonden in de opgegeven database!" + vbCrLf + "Controleer de connectionstring!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim LocalTmpConstantData As DataTable
        Dim TableRow As DataRow
        Dim TestRow As DataRow
        Dim DataCol As DataColumn

        Dim InvoerSoort As String = ""
        Select Case pItem
            Case ALDETOR_Constanten.ItemKind.Table
                InvoerSoort = "TABLE"
            Case Else
                InvoerSoort = "VIEW"
        End Select
        '********* Start van functionaliteit *********
        '*************************************************************************************
        Dim LijstConstanten As String = ""
        Dim LijstTabellen As String = ""
        'bijhouden van de sql commandstring
        Dim Ss As String
        Dim LijstFouten As String = ""

        'ophalen van de tabelnaam
        For Each TableRow In TableDs(0).Rows
            ' dtproperties is skipped by name; the comparison parses as (name = "dtproperties") =
            ' False.
            If CStr(TableRow("TABLE_TYPE")).ToUpper() = InvoerSoort And CStr(TableRow("Table_Name")).ToLower = "dtproperties" = False Then
                ' SELECT TOP 0 returns no rows but still supplies the column list and types; a ]
                ' in the name is doubled so the bracketed identifier stays intact.
                FieldDs.OpenTable("Select top 0 * From [" + CStr(TableRow("Table_Name")).Replace("]", "]]") + "]", "A", False, False)
                For Each DataCol In FieldDs(0).Columns
                    ' Columns whose upper-cased name contains TMS or UID anywhere, and
                    ' auto-increment columns, get no constants row and are also left out of the
                    ' existence list, so stored constants for them are reported below.
                    If InStr(1, UCase(DataCol.ColumnName), "TMS") = 0 And InStr(1, UCase(DataCol.ColumnName), "UID") = 0 And DataCol.AutoIncrement = False Then
                        CheckRecConstanten(_ProductName, CStr(TableRow("Table_Name")), DataCol)
                        LijstConstanten = LijstConstanten + "'" + DataCol.ColumnName.Replace("'", "''") + "',"
                    End If
                Next
                ' Drops the trailing comma: "'a','b'," becomes "('a','b')". If every column was
                ' filtered out an empty name is used, so the list becomes "('')".
                If LijstConstanten = "" Then LijstConstanten = "'',"
                LijstConstanten = "(" + LijstConstanten.Substring(0, LijstConstanten.Length - 1) + ")"

                ' Finds stored constants for this table with ConstanteType 0 whose field is not
                ' among the columns just checked; betm_Volgnr is never reported.
                Ss = "Select cs_TabelNaam, cs_Veldnaam from CConstanten "
                AddStr(Ss, "Where cs_Tabelnaam = '" + CStr(TableRow("Table_Name")).Replace("'", "''") + "' and cs_Veldnaam not in " + LijstConstanten)
                AddStr(Ss, "and cs_ConstanteType = 0")
                LocalTmpConstantData = BuildDataTable(Ss, m_Connection, False)
                If Not LocalTmpConstantData Is Nothing Then
                    For Each TestRow In LocalTmpConstantData.Rows
                        'Toevoegen uitgezonderde veldnamen
                        If TestRow("cs_Veldnaam").ToString() <> "betm_Volgnr" Then
                            LijstFouten = LijstFouten + TestRow("cs_Tabelnaam").ToString + ", " + TestRow("cs_Veldnaam").ToString + vbCrLf
                        End If
                    Next
                End If

                FieldDs.CloseDataset()
                LijstConstanten = ""
            End If

            'opbouwen van de tabel namen lijst
            If CStr(TableRow("TABLE_TYPE")).ToUpper() = "TABLE" Or CStr(TableRow("TABLE_TYPE")).ToUpper() = "VIEW" Then
                ' Tables and views are both listed whatever pItem is, so a constant counts as
                ' orphaned only when no table or view of that name exists.
                LijstTabellen = LijstTabellen + "'" + CStr(TableRow("Table_Name")).Replace("'", "''") + "',"
            End If
        Next
        LijstTabellen = "(" + LijstTabellen.Substring(0, LijstTabellen.Length - 1) + ")"
        LijstFouten = LijstFouten + vbCrLf

        ''opzoeken van alle constanten waarvan de tabelnaam niet meer bestaat

        Ss = "Select distinct cs_TabelNaam from CConstanten "
        ' For example, with objects A and B the list is ('A','B'), and a constant stored for table
        ' C is reported.
        AddStr(Ss, "Where cs_Tabelnaam not in " + LijstTabellen)
        AddStr(Ss, "and cs_ConstanteType = 0")



        LocalTmpConstantData = BuildDataTable(Ss, m_Connection, False)
        If Not LocalTmpConstantData Is Nothing Then
            For Each TestRow In LocalTmpConstantData.Rows
                LijstFouten = LijstFouten + TestRow("cs_Tabelnaam").ToString + vbCrLf
            Next
        End If

        FieldDs.Dispose()
        TableDs.Dispose()
        ' Trim also strips the trailing line break, so the message appears only when at least one
        ' entry was found.
        If LijstFouten.Trim() <> "" Then
            MsgBox("Constanten zonder bestaand veld of tabel:" + vbCrLf + LijstFouten, MsgBoxStyle.Exclamation)
        End If
        MsgBox("Gereed!", MsgBoxStyle.Information)
    End Sub

    ' Controleren van de constantentabel. Controle of alle velden voorzien zijn van de goede constanten.
    '' * Als datatypes, maximale lengte en default value moet er wel een cs_NrOfDecimals zijn gevuld anders wordt een breakpoint gezet 
    Private Sub CheckRecConstanten(ByVal DatabaseName As String, ByVal TableName As String, ByVal pCol As DataColumn)
        ' Inserts a default CConstanten row for a column only when none exists yet for this
        ' database, table and field; an existing row is never changed.
        Dim LocalConstantDS As New TorbeZo.ALDETOR.ALDETOR_DataSet(m_Connection)
        Dim LocalFileHandle As Integer
        LocalFileHandle = FreeFile()
        Dim Ss As String

        Ss = ""
        Ss += "Select "
        AddStr(Ss, " cs_DatabaseNaam, cs_TabelNaam, cs_VeldNaam, cs_A_TextStyle, cs_DataType, cs_NrOfDecimals, cs_MaxLength, cs_DefaultValue")
        Ss += " From CConstanten" + vbCrLf
        Ss += "Where cs_DatabaseNaam = '" + DatabaseName.Replace("'", "''") + "'" + vbCrLf
        Ss += "  and cs_TabelNaam = '" + TableName.Replace("'", "''") + "'" + vbCrLf
        Ss += "  and cs_VeldNaam = '" + pCol.ColumnName.Replace("'", "''") + "'" + vbCrLf
        LocalConstantDS.OpenTable(Ss, "A", False, False)

        Dim LocalDataRow As DataRow
        Dim strWaarde As String
        If LocalConstantDS(0).Rows.Count < 1 Then
            ' ohh_PDF, and any column whose type has no TypeCode of its own (Guid, Byte[]), gets no constants row.
            If pCol.ColumnName <> "ohh_PDF" AndAlso Type.GetTypeCode(pCol.DataType) <> TypeCode.Object Then

                LocalDataRow = LocalConstantDS(0).NewRow

                'vullen van de tabel info
                LocalDataRow("cs_DatabaseNaam") = DatabaseName
                LocalDataRow("cs_Tabelnaam") = TableName
                LocalDataRow("cs_VeldNaam") = pCol.ColumnName

                ' Keeps the type name after the last dot: for System.Int32, InStrRev returns 7, so
                ' Substring(7, 12 - 7) gives Int32.
                strWaarde = pCol.DataType.ToString
                strWaarde = strWaarde.Substring(InStrRev(strWaarde, ".", -1, CompareMethod.Binary), strWaarde.Length - InStrRev(strWaarde, ".", -1, CompareMethod.Binary))

                ' Int32 is stored as 9.
                LocalDataRow("cs_DataType") = CInt(System.Enum.Parse(GetType(TypeCode), strWaarde))
                ' Converts the stored code back to its TypeCode name for the branches below; a
                ' type name with no matching TypeCode member makes Enum.Parse throw.
                strWaarde = System.Enum.GetName(GetType(TypeCode), LocalDataRow("cs_DataType"))

                'invullen veldgegevens in de constantentabel gebaseerd op datatype en lengte opgegeven in de database
                If strWaarde = TypeCode.Double.ToString() Or strWaarde = TypeCode.Single.ToString() Or strWaarde = TypeCode.Decimal.ToString() Then
                    ' For floating types, a MaxLength of -1 (no length set) becomes 11, and the
                    ' default value falls back to 0 when the column has none.
                    LocalDataRow("cs_MaxLength") = pCol.MaxLength
                    If pCol.MaxLength = -1 Then LocalDataRow("cs_maxLength") = 11
                    LocalDataRow("cs_NrOfDecimals") = 2
                    LocalDataRow("cs_DefaultValue") = IIf(pCol.DefaultValue Is System.DBNull.Value, 0, pCol.DefaultValue)
                    LocalDataRow("cs_A_TextStyle") = 1
                ElseIf strWaarde = TypeCode.String.ToString() Then
                    LocalDataRow("cs_MaxLength") = pCol.MaxLength
                    LocalDataRow("cs_NrOfDecimals") = 0
                    LocalDataRow("cs_DefaultValue") = IIf(pCol.DefaultValue Is System.DBNull.Value, "", pCol.DefaultValue)
                    LocalDataRow("cs_A_TextStyle") = 0
                ElseIf strWaarde = TypeCode.Boolean.ToString() Then
                    LocalDataRow("cs_MaxLength") = 0
                    LocalDataRow("cs_DefaultValue") = IIf(pCol.DefaultValue Is System.DBNull.Value, 0, pCol.DefaultValue)
                    LocalDataRow("cs_NrOfDecimals") = 0
                    LocalDataRow("cs_A_TextStyle") = 3
                ElseIf strWaarde = TypeCode.Int16.ToString() Or strWaarde = TypeCode.Int32.ToString() Or strWaarde = TypeCode.Int64.ToString() Or strWaarde = TypeCode.Byte.ToString() Then
                    If pCol.DataType.ToString() = "System.Int16" Then
                        ' Widths are digit counts: Int16 up to 32767 needs 5, Byte up to 255 needs
                        ' 3, 11 allows a sign plus 10 digits, and 20 a sign plus 19 digits.
                        LocalDataRow("cs_MaxLength") = 5
                    ElseIf pCol.DataType.ToString() = "System.Int32" Then
                        LocalDataRow("cs_MaxLength") = 11
                    ElseIf pCol.DataType.ToString() = "System.Int64" Then
                        LocalDataRow("cs_MaxLength") = 20
                    ElseIf pCol.DataType.ToString() = "System.Byte" Then
                        LocalDataRow("cs_MaxLength") = 3
                    End If
                    LocalDataRow("cs_nrOfDecimals") = 0
                    LocalDataRow("cs_DefaultValue") = IIf(pCol.DefaultValue Is System.DBNull.Value, 0, pCol.DefaultValue)
                    LocalDataRow("cs_A_TextStyle") = 1
                ElseIf strWaarde = TypeCode.DateTime.ToString Then
                    LocalDataRow("cs_MaxLength") = 10
                    LocalDataRow("cs_nrOfDecimals") = 0
                    LocalDataRow("cs_DefaultValue") = IIf(pCol.DefaultValue Is System.DBNull.Value, 0, pCol.DefaultValue)
                    LocalDataRow("cs_A_TextStyle") = 2
                End If

                ' A type that reaches this point without matching any branch above, such as Char
                ' or UInt32, leaves cs_NrOfDecimals null, and Stop then breaks into the debugger
                ' before the row is added.
                If DBNull.Value Is LocalDataRow("cs_nrOfDecimals") Then

                    Stop
                End If
                ' The row is added and written at once, so it already exists in CConstanten when
                ' later lookups query it.
                LocalConstantDS(0).Rows.Add(LocalDataRow)
                LocalConstantDS.Update(False)
            End If
        End If

        ' A new dataset is created for every column checked, so it is closed and disposed here
        ' each time.
        LocalConstantDS.CloseDataset()
        LocalConstantDS.Dispose()
    End Sub

End Class
End Namespace
