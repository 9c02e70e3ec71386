Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Wraps one DataRow and adds typed getters and setters. The SetValue overloads write only when
''' the value differs, then raise PropertyChanged with the property name rather than the column
''' name.
''' </summary>
Public Class ExtDataRowObject
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' This holds a reference to the row, so every setter edits the row inside its owning
    ''' DataTable and changes that row's RowState.
    ''' </summary>
    Private m_dataRow As DataRow

    Public ReadOnly Property DataRow As DataRow
        Get
            Return m_dataRow
        End Get
    End Property

    Public Sub New(ByVal dataRow As DataRow)
        m_dataRow = dataRow
    End Sub

    Public Function IsDBNull(ByVal columnName As String) As Boolean
        ' An unknown column name makes the DataRow indexer throw rather than return False.
        Return DBNull.Value.Equals(m_dataRow(columnName))
    End Function

    Protected Sub SetDBNull(ByVal columnName As String)
        m_dataRow(columnName) = DBNull.Value

    End Sub


#Region "INTEGER"

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As Integer)
        ' GetInteger applies CInt to the stored value, so a DBNull column throws here before
        ' any comparison. Use the Integer? overload for nullable columns.
        If Not GetInteger(columnName) = value Then
            SetInteger(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As Integer?)
        Dim valueFromDataBase As Integer? = GetNullableInteger(columnName)

        ' Comparing two Integer? values with = gives Nothing when either side is null, and If
        ' treats that as False, so a change from null would be missed. The cases are split for
        ' that reason: both set and different writes; exactly one set writes; both null does
        ' nothing. Example: stored 5 and value Nothing writes DBNull and notifies, while
        ' stored DBNull and value Nothing raises no event.
        If valueFromDataBase.HasValue AndAlso value.HasValue Then
            If Not valueFromDataBase.Value = value.Value Then
                SetNullableInteger(columnName, value)
                NotifyPropertyChanged(propertyName)
            End If
        ElseIf valueFromDataBase.HasValue OrElse value.HasValue Then
            SetNullableInteger(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

#End Region

#Region "STRING"

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As String)
        ' GetString maps DBNull to Nothing, so a null column is compared as Nothing against
        ' the new value.
        If Not String.Equals(GetString(columnName), value) Then
            SetString(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

#End Region

#Region "GUID"

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As Guid)
        ' The column must hold a Guid. Use the Guid? overload where the column allows DBNull.
        If Not (GetGuid(columnName) = value) Then
            SetGuid(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As Guid?)
        Dim valueFromDataBase As Guid? = GetNullableGuid(columnName)

        ' This uses the same three-case null handling as the Integer? overload, for the same
        ' reason.
        If valueFromDataBase.HasValue AndAlso value.HasValue Then
            If Not valueFromDataBase.Value = value.Value Then
                SetNullableGuid(columnName, value)
                NotifyPropertyChanged(propertyName)
            End If
        ElseIf valueFromDataBase.HasValue OrElse value.HasValue Then
            SetNullableGuid(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

#End Region

#Region "DATE/TIME"

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As DateTime)
        ' DateTime equality compares ticks and ignores Kind. A value that differs only in Kind
        ' is neither written nor reported.
        If Not (GetDateTime(columnName) = value) Then
            SetDateTime(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

    Public Sub SetValue(ByVal propertyName As String, ByVal columnName As String, ByVal value As DateTime?)
        Dim valueFromDataBase As DateTime? = GetNullableDateTime(columnName)

        ' This uses the same three-case null handling as the Integer? overload; equality again
        ' ignores Kind.
        If valueFromDataBase.HasValue AndAlso value.HasValue Then
            If Not valueFromDataBase.Value = value.Value Then
                SetNullableDateTime(columnName, value)
                NotifyPropertyChanged(propertyName)
            End If
        ElseIf valueFromDataBase.HasValue OrElse value.HasValue Then
            SetNullableDateTime(columnName, value)
            NotifyPropertyChanged(propertyName)
        End If
    End Sub

#End Region

#Region "INTEGER"

    ''' <summary>
    ''' Gets a non-nullable INTEGER from database and puts it in a INTEGER.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where te value must be extracted.</param>
    ''' <returns>Returns the value as INTEGER</returns>
    Public Function GetInteger(ByVal columnName As String) As Integer
        ' CInt throws on DBNull and overflows for values outside the Int32 range. It rounds
        ' fractions to the nearest even number, so a stored 2.5 gives 2 and 3.5 gives 4.
        Return CInt(m_dataRow(columnName))
    End Function

    ''' <summary>
    ''' Gets a nullable INTEGER from database and puts it in a INTEGER?.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where te value must be extracted.</param>
    ''' <returns>Returns the value as INTEGER?</returns>
    Public Function GetNullableInteger(ByVal columnName As String) As Integer?
        ' The DBNull check must come first because GetInteger throws on DBNull.
        If Me.IsDBNull(columnName) Then
            Return Nothing
        End If

        Return Me.GetInteger(columnName)
    End Function

    ''' <summary>
    ''' Sets a non-nullable value in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The value that must be copied into the database.</param>
    Public Sub SetInteger(ByVal columnName As String, ByVal value As Integer)
        m_dataRow(columnName) = value
    End Sub

    ''' <summary>
    ''' Sets a nullable value in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The value that must be copied into the database. Value could contain a DBNULL.</param>
    Public Sub SetNullableInteger(ByVal columnName As String, ByVal value As Integer?)
        ' A null value becomes DBNull.Value, which is the marker IsDBNull and the nullable
        ' getters test for.
        If value Is Nothing Then
            Me.SetDBNull(columnName)
        Else
            Me.SetInteger(columnName, CInt(value))
        End If
    End Sub

#End Region

#Region "STRING"

    ''' <summary>
    ''' Gets a nullable STRING from database and puts it in a STRING.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where te value must be extracted.</param>
    ''' <returns>Returns the value as STRING</returns>
    Public Function GetString(ByVal columnName As String) As String
        ' CStr on DBNull would throw, so DBNull is returned as Nothing.
        If Me.IsDBNull(columnName) Then
            Return Nothing
        End If

        Return CStr(m_dataRow(columnName))
    End Function

    ''' <summary>
    ''' Sets a string value in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The value that must be copied into the database. Value could contain a DBNULL.</param>
    Public Sub SetString(ByVal columnName As String, ByVal value As String)
        ' Unlike the nullable setters, this does no explicit DBNull mapping; the value goes
        ' straight to the row.
        m_dataRow(columnName) = value
    End Sub
#End Region

#Region "GUID"

    ''' <summary>
    ''' Gets a non-nullable GUID from database and puts it in a GUID.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where te value must be extracted.</param>
    ''' <returns>Returns the value as GUID</returns>
    Public Function GetGuid(ByVal columnName As String) As Guid
        Dim nonNullableGuid As Object = m_dataRow(columnName)

        If nonNullableGuid Is Nothing Then
            Return Nothing
        Else
            ' DirectCast does no conversion. The boxed value must already be a Guid, so a
            ' string column throws InvalidCastException.
            Return DirectCast(nonNullableGuid, Guid)
        End If
    End Function

    ''' <summary>
    ''' Gets a nullable GUID from database and puts it in a GUID?.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where te value must be extracted.</param>
    ''' <returns>Returns the value as GUID?</returns>
    Public Function GetNullableGuid(ByVal columnName As String) As Guid?
        ' The DBNull check must come before GetGuid, whose DirectCast cannot unbox DBNull.
        If Me.IsDBNull(columnName) Then
            Return Nothing
        End If

        Return Me.GetGuid(columnName)
    End Function

    ''' <summary>
    ''' Sets a non-nullable value in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The value that must be copied into the database.</param>
    Public Sub SetGuid(ByVal columnName As String, ByVal value As Guid)
        m_dataRow(columnName) = value
    End Sub

    ''' <summary>
    ''' Sets a nullable value in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The value that must be copied into the database. Value could contain a DBNULL.</param>
    Public Sub SetNullableGuid(ByVal columnName As String, ByVal value As Guid?)
        If value Is Nothing Then
            Me.SetDBNull(columnName)
        Else
            Me.SetGuid(columnName, value.Value)
        End If
    End Sub

#End Region

#Region "DATE/TIME"

    ''' <summary>
    ''' Gets a NON-NULLABLE DATE/TIME from database and puts in in a DATE/TIME.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where the value must be extracted.</param>
    ''' <returns>Returns the value as DATE/TIME.</returns>
    Public Function GetDateTime(ByVal columnName As String) As DateTime
        ' DBNull throws here. Use GetNullableDateTime for columns that allow nulls.
        Return CType(m_dataRow(columnName), DateTime)
    End Function

    ''' <summary>
    ''' Gets a NULLABLE DATE/TIME from database and puts in in a DATE/TIME?.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow from where the value must be extracted.</param>
    ''' <returns>Returns the value as DATE/TIME?.</returns>
    Public Function GetNullableDateTime(ByVal columnName As String) As DateTime?
        If Me.IsDBNull(columnName) Then
            Return Nothing
        End If

        Return Me.GetDateTime(columnName)
    End Function

    ''' <summary>
    ''' Sets a NON-NULLABLE DATE/TIME in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The DATE/TIME value that must be copied into the datarow.</param>
    Public Sub SetDateTime(ByVal columnName As String, ByVal value As DateTime)
        m_dataRow(columnName) = value
    End Sub

    ''' <summary>
    ''' Sets a NULLABLE DATE/TIME in a datarow object.
    ''' </summary>
    ''' <param name="columnName">The column name in the datarow where the value must be set to.</param>
    ''' <param name="value">The DATE/TIME value that must be copied into the datarow. It could contain a DBNULL</param>
    Public Sub SetNullableDateTime(ByVal columnName As String, ByVal value As DateTime?)
        If value Is Nothing Then
            Me.SetDBNull(columnName)
        Else
            Me.SetDateTime(columnName, value.Value)
        End If
    End Sub

#End Region


#Region "INotifyPropertyChanged implementation"

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The event is raised synchronously, so all handlers have run before SetValue returns.
    ''' With no handlers attached, nothing happens.
    ''' </summary>
    Protected Sub NotifyPropertyChanged(ByVal info As [String])
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub


#End Region

End Class
