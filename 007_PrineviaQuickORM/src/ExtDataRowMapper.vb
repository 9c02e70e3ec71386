Imports System.ComponentModel
Imports System.IO
Imports System.Xml

''' <summary>
''' Base of the generated Dbo*Row classes: typed access to the columns of one linked DataRow.
''' A DBNull column reads as the type's default; strings read as Nothing, or "" while
''' ReturnZeroWhenDBNull is set; a detached new row stores that value in a NOT NULL column. Setters write Nothing as DBNull.
''' </summary>
Public Class ExtDataRowMapper(Of T)
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' The row every getter and setter works on; after the parameterless constructor it is Nothing,
    ''' and any column access throws until a derived class assigns it.
    ''' </summary>
    Protected m_linkedDataRow As DataRow

    ''' <summary>Callers' setters write even an equal value while this is set.</summary>
    Public Property OverwriteMode As Boolean
    ''' <summary>
    ''' Read only by GetStringValue: while set, a DBNull string column reads as "" instead of
    ''' Nothing; other types are unaffected.
    ''' </summary>
    Public Property ReturnZeroWhenDBNull As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Keeps the caller's DataRow itself, so writes through this object change that row and its
    ''' table directly.
    ''' </summary>
    Public Sub New(dr As DataRow)
        m_linkedDataRow = dr
    End Sub

    Public ReadOnly Property LinkedDataRow As DataRow
        Get
            Return m_linkedDataRow
        End Get
    End Property

    ''' <summary>
    ''' Detached marks a new row not yet added to its table, which GetRaw treats specially.
    ''' </summary>
    Public ReadOnly Property RowState As DataRowState
        Get
            Return m_linkedDataRow.RowState
        End Get
    End Property

    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The setters in this class do not raise this, so a caller raises it after writing.
    ''' </summary>
    Public Sub NotifyPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Gives every DBNull column that is neither identity nor read-only the empty value of its type.
    ''' </summary>
    Protected Sub InitializeDBNullValues()
        ' Runs over all columns of the row's table; columns that already hold a value are left as
        ' they are.
        For Each col As DataColumn In m_linkedDataRow.Table.Columns
            If DBNull.Value.Equals(m_linkedDataRow(col)) Then EmptyValue(col)
        Next
    End Sub

    Private Function EmptyValue(col As DataColumn) As Object
        ' Identity and read-only columns keep DBNull, and so do reference types other than String,
        ' such as Byte().
        If Not col.AutoIncrement AndAlso Not col.ReadOnly Then
            If col.DataType Is GetType(String) Then
                m_linkedDataRow(col) = ""
            ElseIf col.DataType Is GetType(Date) Then
                ' The smallest value SQL Server's datetime accepts, since Date.MinValue lies below
                ' that range.
                m_linkedDataRow(col) = CDate(SqlTypes.SqlDateTime.MinValue)
            ElseIf col.DataType.IsValueType Then
                ' The type's default: 0 for numbers, False for Boolean, Guid.Empty for Guid.
                m_linkedDataRow(col) = Activator.CreateInstance(col.DataType)
            End If
        End If
        ' Returns what the column holds now, still DBNull when the column was skipped.
        Return m_linkedDataRow(col)
    End Function

    Public Function IsDBNull(columnName As String) As Boolean
        ' Looks at the stored value only, so a NOT NULL column of a detached row reports True here
        ' even though a getter would fill it.
        Return DBNull.Value.Equals(m_linkedDataRow(columnName))
    End Function

    Private Function GetRaw(columnName As String) As Object
        Dim value As Object = m_linkedDataRow(columnName)
        ' A new row not yet added gives a NOT NULL column its type's empty value on first read, so it is not inserted as NULL.
        If DBNull.Value.Equals(value) AndAlso m_linkedDataRow.RowState = DataRowState.Detached AndAlso Not m_linkedDataRow.Table.Columns(columnName).AllowDBNull Then value = EmptyValue(m_linkedDataRow.Table.Columns(columnName))
        ' DBNull becomes Nothing, which the plain getters convert to a default: GetIntegerValue
        ' gives 0, GetBooleanValue False, GetDateTimeValue Date's default.
        Return If(DBNull.Value.Equals(value), Nothing, value)
    End Function

    Private Sub SetRaw(columnName As String, value As Object)
        ' Nothing is written as DBNull; boxed value types are never Nothing, so only the string,
        ' byte array, XML, bitmap and nullable setters can write DBNull.
        m_linkedDataRow(columnName) = If(value, DBNull.Value)
    End Sub

    Public Function GetStringValue(columnName As String) As String
        Dim value As Object = GetRaw(columnName)
        ' For example a DBNull Naam reads as Nothing, or as "" while ReturnZeroWhenDBNull is set.
        If value Is Nothing Then Return If(ReturnZeroWhenDBNull, "", Nothing)
        Return CStr(value)
    End Function
    Public Function GetIntegerValue(columnName As String) As Integer
        Return CInt(GetRaw(columnName))
    End Function
    Public Function GetShortValue(columnName As String) As Short
        Return CShort(GetRaw(columnName))
    End Function
    Public Function GetDecimalValue(columnName As String) As Decimal
        Return CDec(GetRaw(columnName))
    End Function
    Public Function GetBooleanValue(columnName As String) As Boolean
        Return CBool(GetRaw(columnName))
    End Function
    Public Function GetDateTimeValue(columnName As String) As Date
        Return CDate(GetRaw(columnName))
    End Function
    Public Function GetGUIDValue(columnName As String) As Guid
        Dim value As Object = GetRaw(columnName)
        ' DirectCast cannot turn Nothing into a Guid, so DBNull is mapped to Guid.Empty here.
        Return If(value Is Nothing, Guid.Empty, DirectCast(value, Guid))
    End Function
    Public Function GetByteValue(columnName As String) As Byte
        Return CByte(GetRaw(columnName))
    End Function
    Public Function GetByteArrayValue(columnName As String) As Byte()
        ' Nothing passes through DirectCast, so a DBNull column gives Nothing.
        Return DirectCast(GetRaw(columnName), Byte())
    End Function
    Public Function GetXMLValue(columnName As String) As XmlDocument
        Dim text As String = GetStringValue(columnName)
        ' Empty or DBNull text gives Nothing rather than an empty document; malformed text makes
        ' LoadXml throw.
        If String.IsNullOrEmpty(text) Then Return Nothing
        Dim doc As New XmlDocument
        doc.LoadXml(text)
        Return doc
    End Function
    Public Function GetBitmapValue(columnName As String) As Bitmap
        Dim bytes As Byte() = GetByteArrayValue(columnName)
        If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
        ' The decoded image is copied before the stream closes, because a GDI+ Bitmap read from a
        ' stream needs that stream open for its whole life.
        Using ms As New MemoryStream(bytes), decoded As New Bitmap(ms)
            Return New Bitmap(decoded)
        End Using
    End Function
    Public Function GetNDateTimeValue(columnName As String) As Date?
        Dim value As Object = GetRaw(columnName)
        ' Nullable getters give Nothing for DBNull, where the plain getters give the type's
        ' default.
        Return If(value Is Nothing, CType(Nothing, Date?), CDate(value))
    End Function
    Public Function GetNIntegerValue(columnName As String) As Integer?
        Dim value As Object = GetRaw(columnName)
        Return If(value Is Nothing, CType(Nothing, Integer?), CInt(value))
    End Function
    Public Function GetNGUIDValue(columnName As String) As Guid?
        Dim value As Object = GetRaw(columnName)
        Return If(value Is Nothing, CType(Nothing, Guid?), DirectCast(value, Guid))
    End Function

    Public Sub SetStringValue(columnName As String, value As String)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetIntegerValue(columnName As String, value As Integer)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetShortValue(columnName As String, value As Short)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetDecimalValue(columnName As String, value As Decimal)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetBooleanValue(columnName As String, value As Boolean)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetDateTimeValue(columnName As String, value As Date)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetGUIDValue(columnName As String, value As Guid)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetByteValue(columnName As String, value As Byte)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetByteArrayValue(columnName As String, value As Byte())
        SetRaw(columnName, value)
    End Sub
    Public Sub SetXMLValue(columnName As String, value As XmlDocument)
        ' Stored as the OuterXml text; a Nothing document becomes DBNull.
        SetRaw(columnName, value?.OuterXml)
    End Sub
    Public Sub SetBitmapValue(columnName As String, value As Bitmap)
        If value Is Nothing Then
            SetRaw(columnName, Nothing)
        Else
            Using ms As New MemoryStream
                ' Always stored as PNG, whatever format the bitmap came in; GetBitmapValue decodes
                ' it back.
                value.Save(ms, Imaging.ImageFormat.Png)
                SetRaw(columnName, ms.ToArray())
            End Using
        End If
    End Sub
    Public Sub SetNDateTimeValue(columnName As String, value As Date?)
        ' A Date? with no value boxes to Nothing and is written as DBNull, as for the other
        ' nullable setters.
        SetRaw(columnName, value)
    End Sub
    Public Sub SetNIntegerValue(columnName As String, value As Integer?)
        SetRaw(columnName, value)
    End Sub
    Public Sub SetNGUIDValue(columnName As String, value As Guid?)
        SetRaw(columnName, value)
    End Sub
End Class
