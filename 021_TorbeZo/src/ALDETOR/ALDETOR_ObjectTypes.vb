' Keeps field definitions grouped by table: an ALDETOR_Constants holds one ALDETOR_ConstantTable
' per upper-cased table name, and each table holds one ALDETOR_ConstantRow per field name. Callers
' get or create a table through ALDETOR_Constants.Add, then call Add on that table once per field
' and fill in the row's properties. The two containers treat a missing key differently: a missing
' table lookup returns Nothing, but a missing field lookup throws. Rows only store values; none of
' the three classes checks or applies them.
Namespace ALDETOR
''' <summary>
''' Describes one field: where it lives (database, table and field), how it is typed, formatted and
''' bounded, and an optional lookup into another table. Every property is a plain get/set with no
''' validation, so values such as MinValue greater than MaxValue are accepted as given.
''' </summary>
Public Class ALDETOR_ConstantRow

    Private m_DatabaseNaam As String
    Private m_TabelNaam As String
    Private m_VeldNaam As String
    Private m_AlsVeldNaam As String
    ''' <summary>
    ''' Holds a System.TypeCode value such as String, Int32 or DateTime, so callers can compare it
    ''' against Type.GetTypeCode results.
    ''' </summary>
    Private m_DataType As TypeCode
    Private m_DefaultValue As String
    Private m_NrOfDecimals As Integer
    Private m_MaxLength As Integer
    Private m_MinValue As Double
    Private m_MaxValue As Double
    ''' <summary>
    ''' Flag stored next to MinValue and MaxValue; this class does not compare them.
    ''' </summary>
    Private m_UseMinMaxValues As Boolean
    Private m_AllowNegative As Boolean
    Private m_A_TextPrefixZeroos As Boolean
    Private m_AllowSpace As Boolean
    Private m_MagTotaliseren As Boolean
    Private m_A_TextSelectTextOnFocus As Boolean
    Private m_Veldnummer As String
    Private m_Omschrijving As String
    Private m_FormatString As String
    Private m_CustomFilterString As String
    Private m_ConstanteType As Integer
    Private m_Alignment As System.Windows.Forms.HorizontalAlignment
    Private m_VeldSoort As String
    Private m_Categorie As String
    Private m_ToolTip As String
    ''' <summary>
    ''' The Link* group and AtlSearchWindow describe a lookup in another table; they are stored as
    ''' independent strings and flags with no link between them here.
    ''' </summary>
    Private m_LinkTable As String
    Private m_LinkField As String
    Private m_LinkKeyField As String
    Private m_AtlSearchWindow As String
    Private m_LinkUseForValidate As Boolean
    Private m_LinkNotFoundText As String

    Public Property DatabaseNaam As String
        Get
            Return m_DatabaseNaam
        End Get
        Set(value As String)
            m_DatabaseNaam = value
        End Set
    End Property

    Public Property TabelNaam As String
        Get
            Return m_TabelNaam
        End Get
        Set(value As String)
            m_TabelNaam = value
        End Set
    End Property

    Public Property VeldNaam As String
        Get
            Return m_VeldNaam
        End Get
        Set(value As String)
            m_VeldNaam = value
        End Set
    End Property

    Public Property AlsVeldNaam As String
        Get
            Return m_AlsVeldNaam
        End Get
        Set(value As String)
            m_AlsVeldNaam = value
        End Set
    End Property

    Public Property DataType As TypeCode
        Get
            Return m_DataType
        End Get
        Set(value As TypeCode)
            m_DataType = value
        End Set
    End Property

    Public Property DefaultValue As String
        Get
            Return m_DefaultValue
        End Get
        Set(value As String)
            m_DefaultValue = value
        End Set
    End Property

    Public Property NrOfDecimals As Integer
        Get
            Return m_NrOfDecimals
        End Get
        Set(value As Integer)
            m_NrOfDecimals = value
        End Set
    End Property

    Public Property MaxLength As Integer
        Get
            Return m_MaxLength
        End Get
        Set(value As Integer)
            m_MaxLength = value
        End Set
    End Property

    Public Property MinValue As Double
        Get
            Return m_MinValue
        End Get
        Set(value As Double)
            m_MinValue = value
        End Set
    End Property

    Public Property MaxValue As Double
        Get
            Return m_MaxValue
        End Get
        Set(value As Double)
            m_MaxValue = value
        End Set
    End Property

    Public Property UseMinMaxValues As Boolean
        Get
            Return m_UseMinMaxValues
        End Get
        Set(value As Boolean)
            m_UseMinMaxValues = value
        End Set
    End Property

    Public Property AllowNegative As Boolean
        Get
            Return m_AllowNegative
        End Get
        Set(value As Boolean)
            m_AllowNegative = value
        End Set
    End Property

    Public Property AllowSpace As Boolean
        Get
            Return m_AllowSpace
        End Get
        Set(value As Boolean)
            m_AllowSpace = value
        End Set
    End Property

    Public Property MagTotaliseren As Boolean
        Get
            Return m_MagTotaliseren
        End Get
        Set(value As Boolean)
            m_MagTotaliseren = value
        End Set
    End Property

    Public Property A_TextSelectTextOnFocus As Boolean
        Get
            Return m_A_TextSelectTextOnFocus
        End Get
        Set(value As Boolean)
            m_A_TextSelectTextOnFocus = value
        End Set
    End Property

    Public Property Veldnummer As String
        Get
            Return m_Veldnummer
        End Get
        Set(value As String)
            m_Veldnummer = value
        End Set
    End Property

    Public Property Omschrijving As String
        Get
            Return m_Omschrijving
        End Get
        Set(value As String)
            m_Omschrijving = value
        End Set
    End Property

    Public Property FormatString As String
        Get
            Return m_FormatString
        End Get
        Set(value As String)
            m_FormatString = value
        End Set
    End Property

    Public Property CustomFilterString As String
        Get
            Return m_CustomFilterString
        End Get
        Set(value As String)
            m_CustomFilterString = value
        End Set
    End Property

    Public Property ConstanteType As Integer
        Get
            Return m_ConstanteType
        End Get
        Set(value As Integer)
            m_ConstanteType = value
        End Set
    End Property

    Public Property Alignment As System.Windows.Forms.HorizontalAlignment
        Get
            Return m_Alignment
        End Get
        Set(value As System.Windows.Forms.HorizontalAlignment)
            m_Alignment = value
        End Set
    End Property

    Public Property VeldSoort As String
        Get
            Return m_VeldSoort
        End Get
        Set(value As String)
            m_VeldSoort = value
        End Set
    End Property

    Public Property Categorie As String
        Get
            Return m_Categorie
        End Get
        Set(value As String)
            m_Categorie = value
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return m_ToolTip
        End Get
        Set(value As String)
            m_ToolTip = value
        End Set
    End Property

    Public Property LinkTable As String
        Get
            Return m_LinkTable
        End Get
        Set(value As String)
            m_LinkTable = value
        End Set
    End Property

    Public Property LinkField As String
        Get
            Return m_LinkField
        End Get
        Set(value As String)
            m_LinkField = value
        End Set
    End Property

    Public Property LinkKeyField As String
        Get
            Return m_LinkKeyField
        End Get
        Set(value As String)
            m_LinkKeyField = value
        End Set
    End Property

    Public Property LinkUseForValidate As Boolean
        Get
            Return m_LinkUseForValidate
        End Get
        Set(value As Boolean)
            m_LinkUseForValidate = value
        End Set
    End Property

    Public Property LinkNotFoundText As String
        Get
            Return m_LinkNotFoundText
        End Get
        Set(value As String)
            m_LinkNotFoundText = value
        End Set
    End Property

    ''' <summary>Entry style of the field: 0 text, 1 number, 2 date, 3 check box.</summary>
    Public Property A_TextStyle As Integer

    Public Property AtlSearchWindow As String
        Get
            Return m_AtlSearchWindow
        End Get
        Set(value As String)
            m_AtlSearchWindow = value
        End Set
    End Property

End Class

''' <summary>
''' Holds one ALDETOR_ConstantTable per table name. m_Array mirrors the collection keys so that
''' existence can be checked without triggering an exception from the collection.
''' </summary>
Public Class ALDETOR_Constants

    ''' <summary>
    ''' VB Collection keyed by the upper-cased table name; it keeps insertion order for enumeration.
    ''' </summary>
    Private m_Col As Collection = New Collection()
    ''' <summary>
    ''' Slot 0 is never used; slot i holds the key of the i-th table added, so the upper bound
    ''' equals the number of names added.
    ''' </summary>
    Private m_Array(0) As String
    'Default Constructor

    Public Sub New()
        'This Constructor setup the collection object
    End Sub

    ''' <summary>
    ''' Returns the existing table when the name is already known, so calling Add twice with "Klant"
    ''' and "KLANT" yields the same object. Only a new name creates and registers a table.
    ''' </summary>
    Public Function Add(ByVal TableName As String) As ALDETOR_ConstantTable
        'Create a new object
        Dim objNewMember As ALDETOR_ConstantTable
        objNewMember = Nothing

        ' Upper-casing here and in Item/TableExists makes every lookup case-insensitive; a Nothing
        ' argument fails here with a NullReferenceException before the empty-name check.
        TableName = TableName.ToUpper

        If m_Col.Count > 0 Then
            ' Item returns Nothing for an unknown name instead of throwing, which is what lets the
            ' next test decide whether to create a table.
            objNewMember = Item(TableName)
            'If it is already in the list, return that item.
        End If

        If objNewMember Is Nothing Then
            objNewMember = New ALDETOR_ConstantTable

            ' The check runs after upper-casing, so an empty string still ends in the exception
            ' below and nothing is added.
            If TableName <> "" Then
                objNewMember.TableName = TableName
                m_Col.Add(objNewMember, TableName)

                ' Grows the mirror array in step with the collection: the first table gives Count
                ' 1, so the array becomes 0..1 and the name goes into slot 1; a second table makes
                ' it 0..2 with the name in slot 2.
                ReDim Preserve m_Array(m_Col.Count)
                m_Array(UBound(m_Array)) = TableName
            Else
                Throw New Exception("Fout: geen tabelnaam meegegeven....")
            End If

        End If

        Add = objNewMember


        objNewMember = Nothing
    End Function

    ''' <summary>
    ''' Does a linear, case-insensitive scan of the mirror array, so Item can test for a key without
    ''' the collection raising an error.
    ''' </summary>
    Friend Function TableExists(pTablename As String) As Boolean
        pTablename = pTablename.ToUpper
        Dim foundTable As Boolean
        ' Starts at 1 because slot 0 is unused; with no tables added the upper bound is 0, so the
        ' loop does not run and the result stays False.
        For i As Integer = 1 To UBound(m_Array)
            If m_Array(i) = pTablename Then
                foundTable = True
                Exit For
            End If
        Next
        Return foundTable
    End Function

    Default Public ReadOnly Property Item(ByVal TableName As String) As ALDETOR_ConstantTable
        Get
            Try
                TableName = TableName.ToUpper
                ' The Count test skips the scan when the collection is empty, and TableExists
                ' keeps an unknown key away from m_Col.Item.
                If m_Col.Count > 0 AndAlso TableExists(TableName) Then
                    Item = CType(m_Col.Item(TableName), ALDETOR_ConstantTable)
                Else
                    Item = Nothing
                End If
            Catch
                ' Any failure of the lookup or the cast, for example a name still in m_Array but
                ' no longer in m_Col, also gives Nothing.
                Item = Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = m_Col.Count
        End Get
    End Property

    ''' <summary>
    ''' Lets callers use For Each. It yields ALDETOR_ConstantTable objects in the order they were
    ''' added.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' Hands out the collection's own enumerator, so the order is the order of the Add calls.
        GetEnumerator = m_Col.GetEnumerator
    End Function

    Public Sub Clear()
        'Resets the collection object to nothing
        m_Col = Nothing
        ' Only the collection is replaced; m_Array keeps its names, but Item still returns Nothing
        ' for them because the collection lookup fails and is caught.
        m_Col = New Collection
    End Sub

End Class

''' <summary>
''' Holds the ALDETOR_ConstantRow definitions of one table, keyed by field name.
''' </summary>
Public Class ALDETOR_ConstantTable

    ''' <summary>
    ''' Set by ALDETOR_Constants.Add to the upper-cased name under which this table is stored.
    ''' </summary>
    Private m_TableName As String
    ''' <summary>
    ''' Keyed by field name exactly as passed to Add; unlike table names, it is not upper-cased
    ''' here.
    ''' </summary>
    Private m_Col As Collection = New Collection()

    ''' <summary>
    ''' Always creates a new row. A field name already in the table makes Collection.Add raise an
    ''' ArgumentException, so each field can be added only once.
    ''' </summary>
    Public Function Add(ByVal FieldName As String) As ALDETOR_ConstantRow

        'create a new object
        Dim objNewMember As ALDETOR_ConstantRow
        objNewMember = Nothing

        'set the properties passed into the method
        If objNewMember Is Nothing Then
            objNewMember = New ALDETOR_ConstantRow

            ' An empty field name is rejected before anything is stored, so the collection never
            ' holds a blank key.
            If FieldName <> "" Then
                objNewMember.VeldNaam = FieldName
                m_Col.Add(objNewMember, FieldName)
            Else
                Throw New Exception("Fout: geen fieldname meegegeven")
            End If

        End If

        Add = objNewMember
        objNewMember = Nothing

    End Function

    ''' <summary>
    ''' Unlike ALDETOR_Constants.Item, a missing key does not give Nothing: any lookup failure turns
    ''' into an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(pFieldname As String) As ALDETOR_ConstantRow
        Get
            Try
                Item = CType(m_Col.Item(pFieldname), ALDETOR_ConstantRow)
            Catch
                ' The message includes the requested name so the wrong field can be found in the
                ' constant-table definition.
                Throw New Exception("Field not found in constants: " & pFieldname & vbCrLf & "Check the name and the constant-table...")
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Number of rows added since creation or the last Clear.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Count = m_Col.Count
        End Get
    End Property

    ''' <summary>
    ''' Lets callers use For Each. It yields ALDETOR_ConstantRow objects in the order they were added.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator
        ' Yields rows in the order they were added.
        GetEnumerator = m_Col.GetEnumerator()
    End Function


    Public Sub Clear()
        'Resets the collection object to nothing
        m_Col = Nothing
        ' Discards all rows; the TableName value is kept.
        m_Col = New Collection
    End Sub

    ''' <summary>
    ''' Set by the owning ALDETOR_Constants.Add; this class reads it nowhere else.
    ''' </summary>
    Public Property TableName As String
        Get
            Return m_TableName
        End Get
        Set(value As String)
            m_TableName = value
        End Set
    End Property

End Class

End Namespace
