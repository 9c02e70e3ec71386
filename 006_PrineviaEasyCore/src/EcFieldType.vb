''' <summary>
''' Editor kind of a field type; the numbers are those stored in cs_A_TextStyle.
''' </summary>
Public Enum EcTextStyle
  ''' <summary>
  ''' The numbers are fixed because GetAll casts the stored integer straight to this enum; a stored
  ''' 7 still casts, giving a value with no member name.
  ''' </summary>
  Tekst = 0
  Numeriek = 1
  Datum = 2
  JaNee = 3
End Enum

''' <summary>
''' A named field-type definition (table EcFieldType), maintained in FrmOnderhoudEcFieldType.
''' </summary>
Public Class EcFieldType

  ''' <summary>
  ''' Snapshot taken by GetAll and after each Save; Changed compares against it and Save finds the
  ''' row by its Naam, so both need an object that came from GetAll.
  ''' </summary>
  Private m_original As EcFieldType

  Public Property Naam As String
  Public Property Omschrijving As String
  Public Property DataType As TypeCode
  Public Property TextStyle As EcTextStyle
  Public Property NrOfDecimals As Integer
  Public Property MaxLength As Integer
  Public Property MinValue As Decimal
  Public Property MaxValue As Decimal
  Public Property FormatString As String
  Public Property CustomFilterString As String
  Public Property DefaultValue As String
  Public Property Alignment As HorizontalAlignment
  Public Property SelectTextOnFocus As Boolean
  Public Property AllowNegative As Boolean
  Public Property MagTotaliseren As Boolean
  Public Property SearchWindowName As String

  ''' <summary>
  ''' True when a property differs from what was last read or saved.
  ''' </summary>
  Public ReadOnly Property Changed As Boolean
    Get
      ' Every property with a setter is compared by value with the snapshot, so a property added
      ' later is tracked with no change here.
      Return GetType(EcFieldType).GetProperties.Any(Function(p) p.CanWrite AndAlso Not Equals(p.GetValue(Me, Nothing), p.GetValue(m_original, Nothing)))
    End Get
  End Property

  Public Shared Function GetAll(context As EcContext) As List(Of EcFieldType)
    Dim result As New List(Of EcFieldType)
    ' One object per row, ordered by Naam; CInt, CDec and CBool on a DBNull column throw, while
    ' ToString turns DBNull text into "".
    For Each dr As DataRow In New QuickORM.ExtSqlCommand("SELECT * FROM EcFieldType ORDER BY Naam", False, context.ConnectionString).GetDataTable.Rows
      Dim ft As New EcFieldType With {
        .Naam = dr("Naam").ToString, .Omschrijving = dr("Omschrijving").ToString,
        .DataType = CType(CInt(dr("DataType")), TypeCode), .TextStyle = CType(CInt(dr("TextStyle")), EcTextStyle),
        .NrOfDecimals = CInt(dr("NrOfDecimals")), .MaxLength = CInt(dr("MaxLength")),
        .MinValue = CDec(dr("MinValue")), .MaxValue = CDec(dr("MaxValue")),
        .FormatString = dr("FormatString").ToString, .CustomFilterString = dr("CustomFilterString").ToString,
        .DefaultValue = dr("DefaultValue").ToString, .Alignment = CType(CInt(dr("Alignment")), HorizontalAlignment),
        .SelectTextOnFocus = CBool(dr("SelectTextOnFocus")), .AllowNegative = CBool(dr("AllowNegative")),
        .MagTotaliseren = CBool(dr("MagTotaliseren")), .SearchWindowName = dr("SearchWindowName").ToString}
      ' All fields are strings or value types, so edits to ft after this line do not reach the
      ' snapshot.
      ft.m_original = CType(ft.MemberwiseClone, EcFieldType)
      result.Add(ft)
    Next
    Return result
  End Function

  ''' <summary>
  ''' Writes the row read under the name it was read with, so a renamed type keeps its row.
  ''' </summary>
  Public Sub Save(context As EcContext)
    Dim cmd As New QuickORM.ExtSqlCommand("UPDATE EcFieldType SET Naam = @Naam, Omschrijving = @Omschrijving, DataType = @DataType, TextStyle = @TextStyle, NrOfDecimals = @NrOfDecimals, MaxLength = @MaxLength, MinValue = @MinValue, MaxValue = @MaxValue, FormatString = @FormatString, CustomFilterString = @CustomFilterString, DefaultValue = @DefaultValue, Alignment = @Alignment, SelectTextOnFocus = @SelectTextOnFocus, AllowNegative = @AllowNegative, MagTotaliseren = @MagTotaliseren, SearchWindowName = @SearchWindowName WHERE Naam = @OudeNaam", False, context.ConnectionString)
    ' One parameter per writable property, named after it, so every such property needs a matching
    ' @name in the statement above.
    For Each p In GetType(EcFieldType).GetProperties.Where(Function(x) x.CanWrite)
      Dim value As Object = p.GetValue(Me, Nothing)
      ' Enums go as their integer, as GetAll reads them back, and a Nothing string goes as DBNull;
      ' for example TextStyle Datum is sent as 2.
      cmd.Parameters.Add(New SqlClient.SqlParameter("@" & p.Name, If(TypeOf value Is [Enum], CInt(value), If(value, DBNull.Value))))
    Next
    ' The old name keys the update, so after renaming A to B the row still named A is found and
    ' gets Naam B.
    cmd.AddSqlParameter("@OudeNaam", m_original.Naam)
    cmd.ExecuteNonQuery()
    ' The new snapshot makes Changed false until the next edit.
    m_original = CType(MemberwiseClone(), EcFieldType)
  End Sub

  Public Overrides Function ToString() As String
    ' The object displays as its name.
    Return Naam
  End Function

End Class
