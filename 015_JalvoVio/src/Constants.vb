''' <summary>
''' Lezen van tabel Constants
''' </summary>
''' <remarks></remarks>
Public Class Constants

    Private Shared m_Filiaalnr As Integer

    ''' <summary>
    ''' Cache of the constants table, shared by every instance. The first constructor fills it and
    ''' later instances reuse it, so for the rest of the process it holds the rows of the first
    ''' DatabaseName and ConnectionString that were passed in.
    ''' </summary>
    Private Shared m_ConstantsDT As DataTable = Nothing

    ''' <summary>
    ''' Shared helper that the Constant overload of GetConstant uses to pass every column value
    ''' through FixDBNull before converting it.
    ''' </summary>
    Private Shared m_GF As New A_Controls_Net.A_GlobalFunctions

    ''' <summary>
    ''' Lezen van constants DT en vullen ervan obv connection string en databasenaam
    ''' </summary>
    ''' <param name="DatabaseName"></param>
    ''' <param name="ConstantsTableName"></param>
    ''' <param name="ConnectionString"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal DatabaseName As String, ByVal ConstantsTableName As String, ByVal ConnectionString As String)

        ' Only the first construction runs a query. Later constructions with a different database
        ' name, table name or connection string change nothing and keep the rows already cached.
        If m_ConstantsDT Is Nothing Then
            ' Single quotes in DatabaseName are doubled so the name stays one SQL literal, e.g.
            ' O'Neil becomes 'O''Neil'. ConstantsTableName is placed into the text unchanged, so
            ' it must be a plain table name.
            Dim strSQL As String = "SELECT * FROM " & ConstantsTableName & " WHERE cs_DatabaseNaam = '" & Replace(DatabaseName, "'", "''") & "'"

            ' SolveNorCommand runs the query on the given connection string, and the resulting
            ' DataTable is stored in the shared field.
            m_ConstantsDT = New TorbeZo.SolveNorCommand(strSQL) With {.ConnectionString = ConnectionString}.GetDataTable()
        End If

    End Sub

    ''' <summary>
    ''' we halen de constante gewoon op, wat met het resultaat wordt verricht , ligt aan de programmeur
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <param name="FieldName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetConstant(ByVal TableName As String, ByVal FieldName As String) As DataRow

        Dim dr As DataRow = Nothing

        Dim drs() As DataRow = Nothing
        ' DataTable.Select takes a filter expression, where a quote inside a literal is also
        ' escaped by doubling. Both names must match, and the comparison follows the DataTable's
        ' CaseSensitive setting.
        drs = m_ConstantsDT.Select("cs_TabelNaam = '" & Replace(TableName, "'", "''") & "' AND cs_VeldNaam ='" & Replace(FieldName, "'", "''") & "'")
        ' Select returns an empty array when nothing matches. When several rows match, only the
        ' first returned row is used.
        If drs Is Nothing = False AndAlso drs.Count > 0 Then
            dr = drs(0)
        End If

        ' The result is Nothing when no row matches, so callers must test it before reading
        ' columns.
        Return dr

    End Function

    ''' <summary>
    ''' Does the same lookup as the DataRow overload, but copies the row into a typed Constant and
    ''' reports a hit through the Boolean result, so the caller never handles raw columns.
    ''' </summary>
    Function GetConstant(ByVal TableName As String, ByVal FieldName As String, ByRef Result As Constant) As Boolean

        Dim drs() As DataRow = Nothing
        drs = m_ConstantsDT.Select("cs_TabelNaam = '" & Replace(TableName, "'", "''") & "' AND cs_VeldNaam ='" & Replace(FieldName, "'", "''") & "'")
        If drs Is Nothing = False AndAlso drs.Count > 0 Then
            ' Because Result is ByRef, the With block writes straight into the caller's variable,
            ' and all 29 fields of Constant are overwritten on a hit.
            With Result
                ' Each value goes through FixDBNull before CInt, CBool, CStr or CDbl. If a named
                ' column is missing from the cached table, Item throws an ArgumentException.
                .Alignment = CInt(m_GF.FixDBNull(drs(0).Item("cs_Alignment")))
                .AllowNegative = CBool(m_GF.FixDBNull(drs(0).Item("cs_AllowNegative")))
                .AllowSpace = CBool(m_GF.FixDBNull(drs(0).Item("cs_AllowSpace")))
                .CanBeEmpty = CBool(m_GF.FixDBNull(drs(0).Item("cs_CanBeEmpty")))
                .Categorie = CStr(m_GF.FixDBNull(drs(0).Item("cs_Categorie")))
                .ConstanteType = CInt(m_GF.FixDBNull(drs(0).Item("cs_ConstanteType")))
                .CustomFilterString = CStr(m_GF.FixDBNull(drs(0).Item("cs_CustomFilterString")))
                .DataType = CInt(m_GF.FixDBNull(drs(0).Item("cs_DataType")))
                .DefaultValue = CStr(m_GF.FixDBNull(drs(0).Item("cs_DefaultValue")))
                .FormatString = CStr(m_GF.FixDBNull(drs(0).Item("cs_FormatString")))
                .LinkField = CStr(m_GF.FixDBNull(drs(0).Item("cs_LinkField")))
                .LinkKeyField = CStr(m_GF.FixDBNull(drs(0).Item("cs_LinkKeyField")))
                .LinkTabel = CStr(m_GF.FixDBNull(drs(0).Item("cs_LinkTabel")))
                .MagTotaliseren = CBool(m_GF.FixDBNull(drs(0).Item("cs_MagTotaliseren")))
                .MaxLength = CInt(m_GF.FixDBNull(drs(0).Item("cs_MaxLength")))
                .MaxValue = CDbl(m_GF.FixDBNull(drs(0).Item("cs_MaxValue")))
                .MinValue = CDbl(m_GF.FixDBNull(drs(0).Item("cs_MinValue")))
                .NrOfDecimals = CInt(m_GF.FixDBNull(drs(0).Item("cs_NrOfDecimals")))
                .NulLatenZien = CBool(m_GF.FixDBNull(drs(0).Item("cs_NulLatenZien")))
                .Omschrijving = CStr(m_GF.FixDBNull(drs(0).Item("cs_Omschrijving")))
                .Opmerkingen = CStr(m_GF.FixDBNull(drs(0).Item("cs_Opmerkingen")))
                .PrioVoorTruncate = CInt(m_GF.FixDBNull(drs(0).Item("cs_PrioVoorTruncate")))
                ' Three columns carry an extra A_ in their names (cs_A_TextPrefixZeroos,
                ' cs_A_TextSelectTextOnFocus, cs_A_TextStyle), which the field names drop.
                .TextPrefixZeroos = CBool(m_GF.FixDBNull(drs(0).Item("cs_A_TextPrefixZeroos")))
                .TextSelectTextOnFocus = CBool(m_GF.FixDBNull(drs(0).Item("cs_A_TextSelectTextOnFocus")))
                .TextStyle = CInt(m_GF.FixDBNull(drs(0).Item("cs_A_TextStyle")))
                .ToolTip = CStr(m_GF.FixDBNull(drs(0).Item("cs_ToolTip")))
                .UseMinMaxValues = CBool(m_GF.FixDBNull(drs(0).Item("cs_UseMinMaxValues")))
                ' cs_VeldNummer is an int column but is stored through CStr in a String field, so
                ' 12 becomes "12".
                .VeldNummer = CStr(m_GF.FixDBNull(drs(0).Item("cs_VeldNummer")))
                .VeldSoort = CStr(m_GF.FixDBNull(drs(0).Item("cs_VeldSoort")))
            End With
            Return True
        Else
            ' On a miss, Result is reset to its default: numbers become 0, flags become False and
            ' strings become Nothing. Values from an earlier successful call therefore do not
            ' survive.
            Result = Nothing
            Return False
        End If


    End Function


    ''' <summary>
    ''' Holds one row of the constants table as typed fields. The Constant overload of GetConstant
    ''' fills it, and the list below gives each source column with its database type.
    ''' </summary>
    Structure Constant
        'Constants

        ' cs_ConstanteType                    "int"            ByVal = 1 (optioneel voor backwards compatibility)
        ' cs_Alignment                        int                 
        ' cs_Categorie                        varchar(50)   
        ' cs_VeldNummer                       int              
        ' cs_VeldSoort                        varchar(50)      
        ' cs_Omschrijving                     varchar(50)               
        ' cs_LinkTabel                        varchar(50)    
        ' cs_LinkKeyField                     varchar(50)       
        ' cs_LinkField                        varchar(50)              
        ' cs_FormatString                     varchar(50)               
        ' cs_CustomFilterString               varchar(50)    
        ' cs_DataType                         int              
        ' cs_A_TextStyle                      int              
        ' cs_AllowNegative                    bit              
        ' cs_DefaultValue                     varchar(50)    
        ' cs_UseMinMaxValues                  bit              
        ' cs_MaxValue                         float (8)        
        ' cs_MinValue                         float (8)        
        ' cs_MaxLength                        int              
        ' cs_NrOfDecimals                     int              
        ' cs_NulLatenZien                     bit              
        ' cs_A_TextPrefixZeroos               bit              
        ' cs_AllowSpace                       bit              
        ' cs_CanBeEmpty                       bit              
        ' cs_A_TextSelectTextOnFocus          bit              
        ' cs_PrioVoorTruncate                 int         
        ' cs_Opmerkingen                      varchar(500)
        ' cs_ToolTip                          varchar(500)     
        ' cs_MagTotaliseren                   bit              

        Dim ConstanteType As Integer
        Dim Alignment As Integer
        Dim Categorie As String
        Dim VeldNummer As String
        Dim VeldSoort As String
        Dim Omschrijving As String

        Dim LinkTabel As String
        Dim LinkKeyField As String
        Dim LinkField As String
        Dim FormatString As String
        Dim CustomFilterString As String

        Dim DataType As Integer
        Dim TextStyle As Integer
        Dim AllowNegative As Boolean
        Dim DefaultValue As String
        Dim UseMinMaxValues As Boolean

        ''' <summary>
        ''' MaxValue and MinValue are Double because they are read with CDbl from float(8) columns.
        ''' </summary>
        Dim MaxValue As Double
        Dim MinValue As Double
        Dim MaxLength As Integer

        Dim NrOfDecimals As Integer
        Dim NulLatenZien As Boolean
        Dim TextPrefixZeroos As Boolean
        Dim AllowSpace As Boolean

        Dim CanBeEmpty As Boolean
        Dim TextSelectTextOnFocus As Boolean
        Dim PrioVoorTruncate As Integer
        Dim Opmerkingen As String
        Dim ToolTip As String
        Dim MagTotaliseren As Boolean

        ''' <summary>cs_Alignment, numbered as HorizontalAlignment.</summary>
        Enum Alignments
            Left = 0
            Right = 1
            Center = 2
        End Enum

    End Structure


End Class
