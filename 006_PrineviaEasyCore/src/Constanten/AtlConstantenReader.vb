' Reads per-field settings for one table from the CConstanten table and fills in rows that point
' at another table's field. AtlConstantenReader loads every CConstanten row once into a shared
' list. It picks one table's rows by case-insensitive name and caches that list under the exact
' name passed, so later readers of that name share it. A row whose AlsVeldnaam is "table,field"
' copies its settings from that field, which is read through a nested reader. AtlConstantenRow
' holds one CConstanten row and maps its columns onto properties.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports Prinevia.Common.Constants
Imports Prinevia.Common.Extensions

Namespace Constanten


#Region " Class AtlConstantenReader "

Public Class AtlConstantenReader

    ''' <summary>
    ''' Queried only while the shared row list is still empty, and passed on to the nested readers
    ''' that resolve aliases.
    ''' </summary>
    Private fDb As QuickORM.IDbContext
    Private fTabelnaam As String
    ''' <summary>
    ''' Every CConstanten row, loaded once by the first reader that needs it and shared by all
    ''' instances; each cached table list holds these same objects.
    ''' </summary>
    Private Shared AlleConstantenRows As List(Of AtlConstantenRow)
    ''' <summary>
    ''' After GetData this is the very list stored in ConstantenPerTabel, so a change to it is seen
    ''' by every reader of that table name.
    ''' </summary>
    Public Rows As New List(Of AtlConstantenRow)
    ''' <summary>
    ''' Keyed by the table name exactly as passed, so "Artikel" and "ARTIKEL" get separate entries,
    ''' though both hold the same shared row objects.
    ''' </summary>
    Private Shared ConstantenPerTabel As New Dictionary(Of String, List(Of AtlConstantenRow))

    ''' <summary>
    ''' Loads and resolves the rows at once, so Rows is ready when the constructor returns.
    ''' </summary>
    Public Sub New(db As QuickORM.IDbContext, tabelnaam As String)
        fDb = db
        fTabelnaam = tabelnaam
        GetData()
    End Sub

    ''' <summary>
    ''' The first call fills AlleConstantenRows with one query sorted by table and field name; every
    ''' call then filters it with a case-insensitive compare. An unknown table gives an empty array,
    ''' not Nothing.
    ''' </summary>
    Private Function GetConstantenVoorTabel(tabelnaam As String) As AtlConstantenRow()

        If AlleConstantenRows Is Nothing Then
            Dim dt As DataTable = fDb.GetDataTable("SELECT * FROM CConstanten ORDER BY cs_TabelNaam, cs_VeldNaam")
            AlleConstantenRows = New List(Of AtlConstantenRow)
            For Each dr As DataRow In dt.Rows
                AlleConstantenRows.Add(New AtlConstantenRow(dr))
            Next
        End If

        Return (From c As AtlConstantenRow In AlleConstantenRows
                Where c.Tabelnaam.ToLower = tabelnaam.ToLower).ToArray()

    End Function

    ''' <summary>
    ''' Takes the table's rows from the cache when present; otherwise it loads them, caches them and
    ''' then fills in each aliased row from the field it names.
    ''' </summary>
    Private Sub GetData()

        Trace.WriteLine("AtlConstantenReader.GetData : Tabelnaam = " & fTabelnaam)

        ' On a hit the alias step is skipped, because the reader that cached these rows has
        ' already resolved them.
        If ConstantenPerTabel.ContainsKey(fTabelnaam) Then
            Rows = ConstantenPerTabel(fTabelnaam)
            Return
        End If

        Dim rowsTabel As AtlConstantenRow() = GetConstantenVoorTabel(fTabelnaam)
        ' These are the shared row objects, so the copied settings are written into
        ' AlleConstantenRows as well. The table is cached before its aliases are resolved, so an
        ' alias that leads back to it finds these rows instead of reading the table again.
        Rows.AddRange(rowsTabel)
        ConstantenPerTabel.Add(fTabelnaam, Rows)

        For i As Integer = 0 To rowsTabel.Length - 1
            Dim r As AtlConstantenRow = rowsTabel(i)
            If String.IsNullOrEmpty(r.AlsVeldnaam) = False Then
                ' For example "Artikel,ArtNr" gives table Artikel and field ArtNr. A value without
                ' a comma, or with two commas, splits into 1 or 3 parts and is ignored. The parts
                ' are not trimmed, so a space after the comma becomes part of the field name.
                Dim delen() As String = r.AlsVeldnaam.Split(CChar(","))
                If delen.Count() = 2 Then
                    Dim lnkTabelnaam As String = delen(0)
                    Dim lnkVeldnaam As String = delen(1)

                    ' The referenced table goes through the same cache and alias resolution before
                    ' its rows are searched. A table still being resolved gives its rows as they stand.
                    Dim lnkRdr As New AtlConstantenReader(fDb, lnkTabelnaam)
                    Dim lnkRow As AtlConstantenRow = Nothing
                    ' This compare is case-sensitive, unlike GetRow, and the loop does not stop
                    ' early, so when several rows match, the last one wins.
                    For Each x As AtlConstantenRow In lnkRdr.Rows
                        If x.Veldnaam = lnkVeldnaam Then
                            lnkRow = x
                        End If
                    Next

                    ' When the named field is not found, the row keeps its own settings unchanged.
                    If lnkRow IsNot Nothing Then
                        ' Type, length, range, format and the totalling and validation flags
                        ' always come from the referenced field. Category, description and link
                        ' texts are copied only where this row leaves them empty, so local wording
                        ' wins. Alignment is not copied.
                        r.ConstanteType = lnkRow.ConstanteType
                        r.DataType = lnkRow.DataType
                        r.MaxLength = lnkRow.MaxLength
                        r.Veldsoort = lnkRow.Veldsoort
                        r.UseMinMaxValues = lnkRow.UseMinMaxValues
                        r.MinValue = lnkRow.MinValue
                        r.MaxValue = lnkRow.MaxValue
                        r.FormatString = lnkRow.FormatString
                        If String.IsNullOrEmpty(r.Categorie) Then r.Categorie = lnkRow.Categorie
                        If String.IsNullOrEmpty(r.Omschrijving) Then r.Omschrijving = lnkRow.Omschrijving
                        r.MagTotaliseren = lnkRow.MagTotaliseren
                        If String.IsNullOrEmpty(r.LinkTable) Then r.LinkTable = lnkRow.LinkTable
                        If String.IsNullOrEmpty(r.LinkField) Then r.LinkField = lnkRow.LinkField
                        If String.IsNullOrEmpty(r.LinkKeyField) Then r.LinkKeyField = lnkRow.LinkKeyField
                        r.LinkUseForValidate = lnkRow.LinkUseForValidate
                        If String.IsNullOrEmpty(r.LinkNotFoundText) Then r.LinkNotFoundText = lnkRow.LinkNotFoundText
                        If String.IsNullOrEmpty(r.AtlSearchWindow) Then r.AtlSearchWindow = lnkRow.AtlSearchWindow
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns TypeCode.Empty for an unknown field, so a missing field can be told apart from a
    ''' real type.
    ''' </summary>
    Public Function GetDataType(veldnaam As String) As TypeCode

        Dim r As AtlConstantenRow = GetRow(veldnaam)
        If r IsNot Nothing Then
            Return r.DataType
        Else
            Return TypeCode.Empty
        End If

    End Function

    ''' <summary>
    ''' Matches the field name case-insensitively and returns the first match, or Nothing when no
    ''' row matches.
    ''' </summary>
    Public Function GetRow(veldnaam As String) As AtlConstantenRow
        For Each r In Rows
            If r.Veldnaam.ToLower = veldnaam.ToLower Then
                Return r
            End If
        Next
        Return Nothing
    End Function

End Class

#End Region


#Region " Class AtlConstantenRow "

''' <summary>
''' GetData overwrites several properties of these shared instances after loading, so values can
''' differ from the stored CConstanten row.
''' </summary>
Public Class AtlConstantenRow

    ' Object variables
    ' ================
    Private _Tabelnaam As String
    Private _Veldnaam As String
    ''' <summary>
    ''' Expected as "table,field"; when set, GetData replaces this row's settings with those of that
    ''' field.
    ''' </summary>
    Private _AlsVeldnaam As String
    Private _ConstanteType As TypeCode
    Private _DataType As TypeCode
    Private _MaxLength As Integer
    Private _Veldsoort As String
    Private _UseMinMaxValues As Boolean
    Private _MinValue As Decimal
    Private _MaxValue As Decimal
    Private _FormatString As String
    Private _Alignment As HorizontalAlignment
    Private _Categorie As String
    Private _Omschrijving As String
    Private _MagTotaliseren As Boolean
    Private _LinkTable As String
    Private _LinkField As String
    Private _LinkKeyField As String
    Private _LinkUseForValidate As Boolean
    Private _LinkNotFoundText As String
    Private _AtlSearchWindow As String


    ' Object properties
    ' =================

    Public Property Tabelnaam() As String
        Get
            Tabelnaam = Me._Tabelnaam
        End Get
        Set(Value As String)
            Me._Tabelnaam = Value
        End Set
    End Property

    Public Property Veldnaam() As String
        Get
            Veldnaam = Me._Veldnaam
        End Get
        Set(Value As String)
            Me._Veldnaam = Value
        End Set
    End Property

    Public Property AlsVeldnaam() As String
        Get
            AlsVeldnaam = Me._AlsVeldnaam
        End Get
        Set(Value As String)
            Me._AlsVeldnaam = Value
        End Set
    End Property

    Public Property ConstanteType() As TypeCode
        Get
            ConstanteType = Me._ConstanteType
        End Get
        Set(Value As TypeCode)
            Me._ConstanteType = Value
        End Set
    End Property

    Public Property DataType() As TypeCode
        Get
            DataType = Me._DataType
        End Get
        Set(Value As TypeCode)
            Me._DataType = Value
        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            MaxLength = Me._MaxLength
        End Get
        Set(Value As Integer)
            Me._MaxLength = Value
        End Set
    End Property

    Public Property Veldsoort() As String
        Get
            Veldsoort = Me._Veldsoort
        End Get
        Set(Value As String)
            Me._Veldsoort = Value
        End Set
    End Property

    Public Property UseMinMaxValues() As Boolean
        Get
            UseMinMaxValues = Me._UseMinMaxValues
        End Get
        Set(Value As Boolean)
            Me._UseMinMaxValues = Value
        End Set
    End Property

    Public Property MinValue() As Decimal
        Get
            MinValue = Me._MinValue
        End Get
        Set(Value As Decimal)
            Me._MinValue = Value
        End Set
    End Property

    Public Property MaxValue() As Decimal
        Get
            MaxValue = Me._MaxValue
        End Get
        Set(Value As Decimal)
            Me._MaxValue = Value
        End Set
    End Property

    Public Property FormatString() As String
        Get
            FormatString = Me._FormatString
        End Get
        Set(Value As String)
            Me._FormatString = Value
        End Set
    End Property

    Public Property Alignment() As HorizontalAlignment
        Get
            Return _Alignment
        End Get
        Set(Value As HorizontalAlignment)
            _Alignment = Value
        End Set
    End Property

    Public Property Categorie() As String
        Get
            Categorie = Me._Categorie
        End Get
        Set(Value As String)
            Me._Categorie = Value
        End Set
    End Property

    Public Property Omschrijving() As String
        Get
            Omschrijving = Me._Omschrijving
        End Get
        Set(Value As String)
            Me._Omschrijving = Value
        End Set
    End Property

    Public Property MagTotaliseren() As Boolean
        Get
            MagTotaliseren = Me._MagTotaliseren
        End Get
        Set(Value As Boolean)
            Me._MagTotaliseren = Value
        End Set
    End Property

    Public Property LinkTable() As String
        Get
            Return _LinkTable
        End Get
        Set(Value As String)
            _LinkTable = Value
        End Set
    End Property


    Public Property LinkField() As String
        Get
            Return _LinkField
        End Get
        Set(Value As String)
            _LinkField = Value
        End Set
    End Property


    Public Property LinkKeyField() As String
        Get
            Return _LinkKeyField
        End Get
        Set(Value As String)
            _LinkKeyField = Value
        End Set
    End Property

    Public Property LinkUseForValidate() As Boolean
        Get
            Return _LinkUseForValidate
        End Get
        Set(Value As Boolean)
            _LinkUseForValidate = Value
        End Set
    End Property

    Public Property LinkNotFoundText() As String
        Get
            Return _LinkNotFoundText
        End Get
        Set(Value As String)
            _LinkNotFoundText = Value
        End Set
    End Property

    Public Property AtlSearchWindow() As String
        Get
            AtlSearchWindow = Me._AtlSearchWindow
        End Get
        Set(Value As String)
            Me._AtlSearchWindow = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same value as DataType; there is no separate field behind it.
    ''' </summary>
    Public ReadOnly Property VbType() As TypeCode
        Get
            Return DataType
        End Get
    End Property

    ' Object Constructor
    ' ==================
    Public Sub New()
    End Sub

    ''' <summary>
    ''' ConstanteType and DataType are cast straight from the column value to TypeCode, so a stored
    ''' 18 becomes TypeCode.String. The other columns go through the DataRow extension helpers.
    ''' </summary>
    Public Sub New(dr As DataRow)
        Me.Tabelnaam = dr.GetString("cs_Tabelnaam")
        Me.Veldnaam = dr.GetString("cs_VeldNaam")
        Me.AlsVeldnaam = dr.GetString("cs_AlsVeldNaam")
        Me.ConstanteType = CType(dr("cs_ConstanteType"), TypeCode)
        Me.DataType = CType(dr("cs_DataType"), TypeCode)
        Me.MaxLength = dr.GetInt("cs_MaxLength", 0)
        Me.Veldsoort = dr.GetString("cs_VeldSoort")
        Me.UseMinMaxValues = dr.GetBool("cs_UseMinMaxValues")
        Me.MinValue = dr.GetDecimal("cs_MinValue")
        Me.MaxValue = dr.GetDecimal("cs_MaxValue")
        Me.FormatString = dr.GetString("cs_FormatString")
        Me.Alignment = GetHorizontalAlignment(dr.GetShort("cs_Alignment"))
        Me.Categorie = dr.GetString("cs_Categorie")
        Me.Omschrijving = dr.GetString("cs_Omschrijving")
        Me.MagTotaliseren = dr.GetBool("cs_MagTotaliseren")

        Me.LinkTable = dr.GetString("cs_LinkTable")
        Me.LinkField = dr.GetString("cs_LinkField")
        Me.LinkKeyField = dr.GetString("cs_LinkKeyField")
        Me.LinkUseForValidate = dr.GetBool("cs_LinkUseForValidate")
        Me.LinkNotFoundText = dr.GetString("cs_LinkNotFoundText")

        Me.AtlSearchWindow = dr.GetString("cs_AtlSearchWindow")

    End Sub

    ''' <summary>
    ''' 1 gives Right and 2 gives Center; every other value, including 0 and negatives, gives Left.
    ''' </summary>
    Private Function GetHorizontalAlignment(alignment As Int16) As HorizontalAlignment
        Select Case alignment
            Case 1
                Return HorizontalAlignment.Right
            Case 2
                Return HorizontalAlignment.Center
            Case Else
                Return HorizontalAlignment.Left
        End Select
    End Function

    ' Methods
    ' ========

    Public Overrides Function ToString() As String
        ' Gives for example "Artikel,ArtNr,Int32", with DataType printed as its enum name.
        Return $"{Tabelnaam},{Veldnaam},{DataType.ToString}"
    End Function

End Class

#End Region


End Namespace
