' Maps one AutoverkoopHeader database row onto typed properties, where each getter reads a named
' column and each setter writes it through the base-class helpers and raises a change
' notification. Shared functions load a header by GUID, delete a header together with its detail
' rows in one transaction, and test whether a kenteken GUID appears on a detail row that an order
' line points to. KlantInfo and RelatieInfo are fetched lazily through GetKlantInfo, which needs
' ConnectionString to be set and caches both for the last klantnr loaded. Changing avh_Klantnr
' announces both derived properties so bound readers fetch them again.
Imports System.Data
Imports Prinevia.Common
Imports Prinevia.GenericResources
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Schema
Imports Prinevia.EasyWork.Business



<Serializable>
Public Class DboAutoverkoopHeaderRow
    Inherits ExtDataRowMapper(Of DboAutoverkoopHeaderRow)

    ''' <summary>
    ''' Cached results of the last GetKlantInfo load; both stay Nothing until ConnectionString is
    ''' set and a derived property is read.
    ''' </summary>
    Private m_KlantInfo As DboRelKlantenRow = Nothing
    Private m_RelatieInfo As DboRelatiesRow = Nothing
    ''' <summary>
    ''' Klantnr whose klant and relatie are now cached; Nothing before the first load, so the first
    ''' read always queries.
    ''' </summary>
    Private m_GeladenKlantnr As Nullable(Of Integer) = Nothing

    Public Property ConnectionString() As String = ""

    Public ReadOnly Property KlantInfo() As DboRelKlantenRow
        Get
            ' Reading this property can run up to two queries and raise change notifications from
            ' inside the getter.
            GetKlantInfo(Me.avh_Klantnr)
            Return m_KlantInfo
        End Get
    End Property

    Public ReadOnly Property RelatieInfo() As DboRelatiesRow
        Get
            GetKlantInfo(Me.avh_Klantnr)
            Return m_RelatieInfo
        End Get
    End Property

    ''' <summary>
    ''' Callers must pass a GUID that has a value, because kentekenGuid.Value is read before the
    ''' query runs.
    ''' </summary>
    Public Shared Function ExistsKentekenOpAutoverkoopOrder(db As ExtDbContext, kentekenGuid As Nullable(Of Guid)) As Boolean
        ExistsKentekenOpAutoverkoopOrder = False
        ' The inner join counts only detail rows whose avd_GUID is referenced by some OrderDetail,
        ' so a detail that carries the kenteken but has no order line gives 0 and the result is
        ' False.
        Dim sqlCmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT COUNT(AutoverkoopDetail.avd_KentekenGUID) AS aantal
                                                               FROM AutoverkoopDetail INNER JOIN
                                                               OrderDetail ON AutoverkoopDetail.avd_GUID = OrderDetail.od_AutoverkoopDetailGuid 
                                                               WHERE avd_KentekenGuid = @p0", kentekenGuid.Value)
        Dim dr As DataRow = db.GetFirstDataRow(sqlCmd)
        If dr IsNot Nothing Then
            ' A DBNull count becomes 0, which leaves the result False.
            Dim aantal As Integer = ConvertFunctions.FixDBNullInt(dr("aantal"), 0)
            If (aantal > 0) Then
                ExistsKentekenOpAutoverkoopOrder = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when no header matches; the returned row's ConnectionString is not set here,
    ''' so its KlantInfo stays Nothing until the caller sets it.
    ''' </summary>
    Public Shared Function GetAutoverkoopHeader(connectionString As String, headerGuid As Guid) As DboAutoverkoopHeaderRow
        Dim sqlHeader As ExtSqlCommand = New ExtSqlCommand("SELECT * FROM AutoverkoopHeader WHERE avh_GUID = @guid", False, connectionString)
        sqlHeader.AddSqlParameter("@guid", headerGuid)
        Dim drHeader As DataRow = sqlHeader.GetFirstDataRow()
        If drHeader IsNot Nothing Then
            Return New DboAutoverkoopHeaderRow(drHeader)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' This refetches only when klantnr differs from the last klantnr loaded, so it
    ''' costs one query per klantnr change. When no klant is found, or kla_Relatienr is 0 or less,
    ''' m_RelatieInfo is cleared.
    ''' </summary>
    Private Sub GetKlantInfo(ByVal klantnr As Integer)
        If (Not String.IsNullOrEmpty(Me.ConnectionString)) Then
            ' Example: the first read with klantnr 12 loads; further reads with 12 skip the query;
            ' after avh_Klantnr becomes 15, the next read sees 12 <> 15 and loads again.
            If (Not m_GeladenKlantnr.HasValue OrElse (m_GeladenKlantnr.Value <> klantnr)) Then
                m_GeladenKlantnr = klantnr
                m_KlantInfo = DboRelKlantenRow.GetKlant(Me.ConnectionString, klantnr)
                NotifyPropertyChanged("KlantInfo")
                ' The relatie lookup runs only for a found klant with a positive kla_Relatienr;
                ' otherwise the previous relatie is cleared so it can't outlive a klant change.
                If ((m_KlantInfo IsNot Nothing) AndAlso (m_KlantInfo.kla_Relatienr > 0)) Then
                    m_RelatieInfo = DboRelatiesRow.GetRelatie(Me.ConnectionString, m_KlantInfo.kla_Relatienr)
                    NotifyPropertyChanged("RelatieInfo")
                Else
                    m_RelatieInfo = Nothing
                    NotifyPropertyChanged("RelatieInfo")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Details are deleted before the header, and both deletes share one transaction. Any exception
    ''' rolls both back and returns False instead of propagating, so callers must check the result.
    ''' </summary>
    Public Shared Function DeleteAutoverkoop(connectionString As String, headerGuid As Guid) As Boolean
        DeleteAutoverkoop = False
        Dim myCon As ExtSqlConnection = New ExtSqlConnection(connectionString)
        myCon.BeginTransaction()
        Try
            Dim sqlDetails As ExtSqlCommand = New ExtSqlCommand(myCon, "DELETE FROM AutoverkoopDetail WHERE avd_HeaderGUID = @headerGuid")
            sqlDetails.AddSqlParameter("@headerGuid", headerGuid)
            sqlDetails.ExecuteNonQuery()
            Dim sqlHeader As ExtSqlCommand = New ExtSqlCommand(myCon, "DELETE FROM AutoverkoopHeader WHERE avh_GUID = @headerGuid")
            sqlHeader.AddSqlParameter("@headerGuid", headerGuid)
            sqlHeader.ExecuteNonQuery()
            myCon.CommitTransaction()
            DeleteAutoverkoop = True
        Catch ex As Exception
            myCon.RollbackTransaction()
        End Try
    End Function

    Public Shared Function EmptyType() As Type
        Return GetType(DboAutoverkoopHeaderRow)
    End Function

    Public Property avh_GUID As Guid
        Get
            Return GetGUIDValue("avh_GUID")
        End Get
        Set(value As Guid)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetGUIDValue("avh_GUID") <> value) Or OverwriteMode) Then
                SetGUIDValue("avh_GUID", value)
                NotifyPropertyChanged("avh_GUID")
            End If
        End Set
    End Property

    Public Property avh_Nummer As Integer
        Get
            Return GetIntegerValue("avh_Nummer")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("avh_Nummer") <> value) Or OverwriteMode) Then
                SetIntegerValue("avh_Nummer", value)
                NotifyPropertyChanged("avh_Nummer")
            End If
        End Set
    End Property

    Public Property avh_Filiaalnr As Short
        Get
            Return GetShortValue("avh_Filiaalnr")
        End Get
        Set(value As Short)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetShortValue("avh_Filiaalnr") <> value) Or OverwriteMode) Then
                SetShortValue("avh_Filiaalnr", value)
                NotifyPropertyChanged("avh_Filiaalnr")
            End If
        End Set
    End Property

    Public Property avh_TransactieDatum As DateTime
        Get
            Return GetDateTimeValue("avh_TransactieDatum")
        End Get
        Set(value As DateTime)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetDateTimeValue("avh_TransactieDatum") <> value) Or OverwriteMode) Then
                SetDateTimeValue("avh_TransactieDatum", value)
                NotifyPropertyChanged("avh_TransactieDatum")
            End If
        End Set
    End Property

    Public Property avh_Klantnr As Integer
        Get
            Return GetIntegerValue("avh_Klantnr")
        End Get
        Set(value As Integer)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetIntegerValue("avh_Klantnr") <> value) Or OverwriteMode) Then
                SetIntegerValue("avh_Klantnr", value)
                NotifyPropertyChanged("avh_Klantnr")
                ' Both derived properties are announced so bound readers query them again. The
                ' next get reloads because the last klantnr loaded no longer matches.
                NotifyPropertyChanged("KlantInfo")
                NotifyPropertyChanged("RelatieInfo")
            End If
        End Set
    End Property

    Public Property avh_Afgehandeld As Boolean
        Get
            Return GetBooleanValue("avh_Afgehandeld")
        End Get
        Set(value As Boolean)
            'set value only if property value changes, or overwrite guaranteed
            If ((GetBooleanValue("avh_Afgehandeld") <> value) Or OverwriteMode) Then
                SetBooleanValue("avh_Afgehandeld", value)
                NotifyPropertyChanged("avh_Afgehandeld")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
