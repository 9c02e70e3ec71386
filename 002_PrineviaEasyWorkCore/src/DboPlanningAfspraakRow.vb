' Represents a PlanningAfspraak row, an appointment, and keeps its fields consistent through
' setters that trigger each other. Setting pa_Werkordernr copies klant and kenteken from the work
' order, setting pa_KentekenIngave loads the kenteken row and fills pa_Klant from its driver or
' owner, and a positive pa_Activiteitnr clears all three. The Is...Enabled properties are computed
' from activiteitnr, werkordernr and the in-memory WerkorderLocked flag, and the setters raise
' notifications for them. Database lookups use ConnectionString, which is requested through the
' GetConnectionString event while empty, so a handler or an explicit value must be in place before
' these setters run.
Imports Prinevia.Common.Data
Imports System.Windows.Forms
Imports Prinevia.EasyCore
Imports Prinevia.EasyWork.Business
Imports Prinevia.Generic
Imports Prinevia.GenericResources
Imports Prinevia.GenericResources.GlobalFunctions
Imports Prinevia.QuickORM


<Serializable()>
Public Class DboPlanningAfspraakRow
  Inherits ExtDataRowMapper(Of DboPlanningAfspraakRow)


  Public Shared Function EmptyType() As Type
    Return GetType(DboPlanningAfspraakRow)
  End Function

  ''' <summary>
  ''' TOP (0) loads only the column layout, so the returned row is blank and not yet added to any
  ''' table; Nothing when the table could not be read.
  ''' </summary>
  Public Shared Function GetEmptyRow(connectionString As String) As DboPlanningAfspraakRow
    Dim sql = "SELECT TOP (0) * FROM PlanningAfspraak"
    Dim cmd = New ExtSqlCommand(sql, False, connectionString)
    Dim dt = cmd.GetDataTable
    If dt IsNot Nothing Then
      Return New DboPlanningAfspraakRow(dt.NewRow)
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' The WHERE clause also catches every other appointment already carrying the same positive
  ''' werkordernr, so all appointments of one work order get the same klant and kenteken; with
  ''' werkordernr 0 the &gt; 0 guard limits it to the appointment with this ID.
  ''' </summary>
  Public Shared Sub UpdateWerkorderGegevens(dbSession As IDbSession, afspraakID As Guid, werkordernr As Integer, klantnummer As Integer, kentekenIngave As String)
    Dim sql As String = "
      UPDATE PlanningAfspraak 
      SET 
        pa_Werkordernr = @werkordernr, 
        pa_Klant = @klant, 
        pa_KentekenIngave = @kentekenIngave 
      WHERE 
        pa_AfspraakID = @id OR (pa_Werkordernr > 0 AND pa_Werkordernr = @werkordernr)"
    Dim DbCommand As New DataCommand With {.CommandText = sql}
    DbCommand.AddParameter("id", afspraakID)
    DbCommand.AddParameter("werkordernr", werkordernr)
    DbCommand.AddParameter("klant", klantnummer)
    DbCommand.AddParameter("kentekenIngave", kentekenIngave)
    dbSession.ExecuteNonQuery(DbCommand)
  End Sub

  ''' <summary>
  ''' Uses the same WHERE as UpdateWerkorderGegevens, so all appointments sharing the positive
  ''' werkordernr are unlinked together: werkordernr becomes 0 and klant and kenteken become NULL.
  ''' </summary>
  Public Shared Sub VerwijderWerkorderGegevens(dbSession As IDbSession, afspraakID As Guid, werkordernr As Integer)
    Dim sql As String = "
      UPDATE PlanningAfspraak 
      SET 
        pa_Werkordernr = 0, 
        pa_Klant = NULL, 
        pa_KentekenIngave = NULL 
      WHERE 
        pa_AfspraakID = @id OR (pa_Werkordernr > 0 AND pa_Werkordernr = @werkordernr)"
    Dim DbCommand As New DataCommand With {.CommandText = sql}
    DbCommand.AddParameter("id", afspraakID)
    DbCommand.AddParameter("werkordernr", werkordernr)
    dbSession.ExecuteNonQuery(DbCommand)
  End Sub

  ''' <summary>
  ''' The handler receives m_ConnectionString ByRef and supplies the value by assigning to it; the
  ''' event fires on every read for as long as the value stays empty.
  ''' </summary>
  Public Event GetConnectionString(ByRef connection As String)
  Private m_ConnectionString As String = ""
  Public Property ConnectionString As String
    Get
      If String.IsNullOrEmpty(m_ConnectionString) Then
        RaiseEvent GetConnectionString(m_ConnectionString)
      End If
      Return m_ConnectionString
    End Get
    Set(value As String)
      m_ConnectionString = value
    End Set
  End Property

  ''' <summary>
  ''' Returns every appointment of the work order across all filialen, ordered by start time, and an
  ''' empty list when none match.
  ''' </summary>
  Public Shared Function GetByWerkordernr(dbSession As IDbSession, werkordernr As Integer) As List(Of DboPlanningAfspraakRow)
    Dim result = New List(Of DboPlanningAfspraakRow)
    Dim sql As String = "
      SELECT *
      FROM [PlanningAfspraak]
      WHERE pa_Werkordernr = @p0
      ORDER BY pa_StartTijd"
    Dim dt = dbSession.GetDataTable(sql, werkordernr)
    For Each dr As DataRow In dt.Rows
      Dim afspraak = New DboPlanningAfspraakRow(dr)
      result.Add(afspraak)
    Next
    Return result
  End Function

  ''' <summary>
  ''' Both the ID and the filiaal must match; otherwise Nothing is returned.
  ''' </summary>
  Public Shared Function GetByAfspraakId(dbSession As IDbSession, afspraakId As Guid, filiaalnr As Integer) As DboPlanningAfspraakRow
    Dim result As DboPlanningAfspraakRow = Nothing
    Dim sql As String = "
      SELECT *
      FROM [PlanningAfspraak]
      WHERE pa_AfspraakID = @p0 AND pa_Filiaal = @p1"
    Dim dr = dbSession.GetFirstDataRow(sql, afspraakId, filiaalnr)

    If dr IsNot Nothing Then
      Return New DboPlanningAfspraakRow(dr)
    End If
    Return result
  End Function

  ''' <summary>
  ''' Held only in memory, not in the row; it affects IsWerkorderEnabled only for appointments whose
  ''' ID is still Guid.Empty.
  ''' </summary>
  Private _WerkorderLocked As Boolean = False
  Public Property WerkorderLocked As Boolean
    Get
      Return _WerkorderLocked
    End Get
    Set(value As Boolean)
      If value <> _WerkorderLocked Then
        _WerkorderLocked = value
        NotifyPropertyChanged("WerkorderLocked")
        NotifyPropertyChanged("IsWerkorderEnabled")
      End If
    End Set
  End Property

  ''' <summary>
  ''' A saved appointment allows editing only while it has no werkordernr, whatever its activity or
  ''' lock: with werkordernr 1234 the result is False, and with 0 it is True. A new one (ID
  ''' Guid.Empty) needs activiteitnr 0 and WerkorderLocked False.
  ''' </summary>
  Public ReadOnly Property IsWerkorderEnabled As Boolean
    Get
      'als het een activiteit is dan mag je geen werkorder invoeren.

      Dim IsNew As Boolean = (pa_AfspraakID = Guid.Empty)
      Dim WerkorderIsLeeg As Boolean = (pa_Werkordernr = 0)

      If IsNew = False Then Return WerkorderIsLeeg

      Dim StandaardActiviteit As Boolean = (pa_Activiteitnr = 0)
      Return (StandaardActiviteit AndAlso WerkorderLocked = False)
    End Get
  End Property

  Public ReadOnly Property IsKlantEnabled As Boolean
    Get
      Dim StandaardActiviteit As Boolean = (pa_Activiteitnr = 0)
      Return StandaardActiviteit
    End Get
  End Property

  Public ReadOnly Property IsKentekenEnabled As Boolean
    Get
      Dim StandaardActiviteit As Boolean = (pa_Activiteitnr = 0)
      Return StandaardActiviteit
    End Get
  End Property

  ''' <summary>
  ''' LeenautoId 0 or higher counts as having a loan car and any negative value as none. Setting
  ''' True changes nothing; an actual ID must be assigned to pa_LeenautoId.
  ''' </summary>
  Public Property HeeftLeenauto As Boolean
    Get
      Return pa_LeenautoId >= 0
    End Get
    Set(value As Boolean)
      If Not value Then
        pa_LeenautoId = -1
      End If
    End Set
  End Property

  ''' <summary>
  ''' Cached kenteken row, filled by the pa_Kenteken getter or the pa_KentekenIngave setter and
  ''' cleared when the ingave is emptied; pa_Klant checks it before consulting the database.
  ''' </summary>
  Private m_Kenteken As DboKentekenRow = Nothing
  Public ReadOnly Property pa_Kenteken As DboKentekenRow
    Get
      ' Loads only while the cache is empty, the werkordernr is positive and a connection string
      ' is known. When no order header is found the cache stays Nothing, so the query runs again
      ' on the next read.
      If pa_Werkordernr > 0 AndAlso m_Kenteken Is Nothing AndAlso Not String.IsNullOrEmpty(ConnectionString) Then
        ' The XML literal holds multi-line SQL text; .Value gives the plain string.
        Dim sb = <xml>
          SELECT TOP (1) ken_Kenteken
          FROM OrderHeader
          LEFT OUTER JOIN Kenteken ON Kenteken.ken_GUID = OrderHeader.oh_KentekenGuid
          WHERE oh_Ordernr = @ordernr
          AND oh_Filiaalnr = @filiaalnr                    
        </xml>
        Dim sql = sb.Value
        Dim dbcmd = New ExtSqlCommand(sql, False, ConnectionString)
        dbcmd.AddSqlParameter("ordernr", pa_Werkordernr)
        dbcmd.AddSqlParameter("filiaalnr", pa_Filiaal)
        Dim dr = dbcmd.GetFirstDataRow
        If dr IsNot Nothing Then
          m_Kenteken = DboKentekenRow.GetKenteken(ConnectionString, FixDBNullString(dr("ken_Kenteken"), ""), pa_Filiaal)
        Else
          m_Kenteken = Nothing
        End If
      End If
      Return m_Kenteken
    End Get
  End Property

  Public ReadOnly Property Gebruiker As DboPlanningGebruikerRow
    Get
      ' Queries the database on every read without caching, and returns Nothing for an appointment
      ' whose ID is still Guid.Empty.
      If pa_AfspraakID <> Nothing AndAlso pa_AfspraakID <> Guid.Empty AndAlso Not String.IsNullOrEmpty(ConnectionString) Then
        Return DboPlanningGebruikerRow.GetRowByAfspraakID(ConnectionString, pa_AfspraakID)
      End If
      Return Nothing
    End Get
  End Property

  Public ReadOnly Property CarBrand As CarLogoBrands
    Get
      ' Reading pa_Kenteken here can trigger its database lookup.
      If pa_Kenteken IsNot Nothing Then
        Return pa_Kenteken.ken_CarLogoBrand
      End If
      Return CarLogoBrands.NvtNone
    End Get
  End Property

  Public Property pa_AfspraakID As Guid
    Get
      Return GetGUIDValue("pa_AfspraakID")
    End Get
    Set(value As Guid)
      If GetGUIDValue("pa_AfspraakID") <> value Then
        SetGUIDValue("pa_AfspraakID", value)

        NotifyPropertyChanged("pa_AfspraakID")

      End If
    End Set
  End Property

  Public Property pa_Filiaal As Integer
    Get
      Return GetIntegerValue("pa_Filiaal")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_Filiaal") <> value Then
        SetIntegerValue("pa_Filiaal", value)

        NotifyPropertyChanged("pa_Filiaal")

      End If
    End Set
  End Property

  Public Property pa_Afgehandeld As Byte
    Get
      Return GetByteValue("pa_Afgehandeld")
    End Get
    Set(value As Byte)
      If GetByteValue("pa_Afgehandeld") <> value Then
        SetByteValue("pa_Afgehandeld", value)

        NotifyPropertyChanged("pa_Afgehandeld")

      End If
    End Set
  End Property

  Public Property pa_Werkordernr As Integer
    Get
      Return GetIntegerValue("pa_Werkordernr")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_Werkordernr") <> value Then
        SetIntegerValue("pa_Werkordernr", value)
        NotifyPropertyChanged("pa_Werkordernr")

        ' Only a positive number triggers the lookup, which searches the current pa_Filiaal, so
        ' the filiaal should be set first. Klant is copied before kenteken, and the kenteken
        ' setter may then replace pa_Klant with that kenteken's driver or owner: a work order with
        ' klant 55 whose kenteken has driver 60 ends with pa_Klant 60.
        If value > 0 Then
          Dim werkorder = DboOrderHeaderRow.GetWerkorder(ConnectionString, value, pa_Filiaal)
          If werkorder IsNot Nothing Then
            If werkorder.oh_Klantnr > 0 Then
              pa_Klant = werkorder.oh_Klantnr
            End If
            If Not String.IsNullOrEmpty(werkorder.oh_Kenteken) Then
              pa_KentekenIngave = werkorder.oh_Kenteken
            End If
          End If
        End If
      End If
    End Set
  End Property

  Public Property pa_Activiteitnr As Integer
    Get
      Return GetIntegerValue("pa_Activiteitnr")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_Activiteitnr") <> value Then
        SetIntegerValue("pa_Activiteitnr", value)
        NotifyPropertyChanged("pa_Activiteitnr")
        ' The three enabled properties are computed from pa_Activiteitnr, so bound controls are
        ' told to re-read them.
        NotifyPropertyChanged("IsKlantEnabled")
        NotifyPropertyChanged("IsKentekenEnabled")
        NotifyPropertyChanged("IsWerkorderEnabled")
        ' A positive activity clears klant, kenteken and werkorder; assigning werkordernr 0
        ' triggers no work-order lookup because of that setter's > 0 guard.
        If value > 0 Then
          pa_Klant = 0
          pa_KentekenIngave = ""
          pa_Werkordernr = 0
        End If

      End If
    End Set
  End Property

  Public Property pa_StartTijd As DateTime
    Get
      Return GetDateTimeValue("pa_StartTijd")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("pa_StartTijd") <> value Then
        SetDateTimeValue("pa_StartTijd", value)

        NotifyPropertyChanged("pa_StartTijd")

      End If
    End Set
  End Property

  Public Property pa_TijdsDuur As Integer
    Get
      Return GetIntegerValue("pa_TijdsDuur")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_TijdsDuur") <> value Then
        SetIntegerValue("pa_TijdsDuur", value)

        NotifyPropertyChanged("pa_TijdsDuur")
        NotifyPropertyChanged("TijdsDuurTime")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Shows the minutes as a time of day on day one, so 90 minutes reads as 01:30. The setter keeps
  ''' only TimeOfDay, so 1500 minutes reads as day two 01:00 and writes back as 60.
  ''' </summary>
  Public Property TijdsDuurTime() As Date
    Get
      Return (New DateTime).Add(New TimeSpan(0, pa_TijdsDuur, 0))
    End Get
    Set(ByVal value As Date)
      pa_TijdsDuur = CInt(value.TimeOfDay.TotalMinutes)
    End Set
  End Property

  Public Property pa_HerhalingID As Guid
    Get
      Return GetGUIDValue("pa_HerhalingID")
    End Get
    Set(value As Guid)
      If GetGUIDValue("pa_HerhalingID") <> value Then
        SetGUIDValue("pa_HerhalingID", value)

        NotifyPropertyChanged("pa_HerhalingID")

      End If
    End Set
  End Property

  Public Property pa_Wachten As Boolean
    Get
      Return GetBooleanValue("pa_Wachten")
    End Get
    Set(value As Boolean)
      If GetBooleanValue("pa_Wachten") <> value Then
        SetBooleanValue("pa_Wachten", value)

        NotifyPropertyChanged("pa_Wachten")

      End If
    End Set
  End Property

  Public Property pa_APK As Boolean
    Get
      Return GetBooleanValue("pa_APK")
    End Get
    Set(value As Boolean)
      If GetBooleanValue("pa_APK") <> value Then
        SetBooleanValue("pa_APK", value)

        NotifyPropertyChanged("pa_APK")

      End If
    End Set
  End Property

  Public Property pa_Klant As Integer
    Get
      Return GetIntegerValue("pa_Klant")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_Klant") <> value Then
        SetIntegerValue("pa_Klant", value)
        ' Only when a kenteken row is cached does it check whether the current ingave belongs to
        ' the new klant; if the kenteken exists but does not match, the ingave is cleared, which
        ' also clears m_Kenteken. The klant notification is raised after this.
        If m_Kenteken IsNot Nothing Then
          Dim zoeken = DboKentekenRow.ZoekKentekenBijKlant(ConnectionString, value, pa_KentekenIngave)
          If zoeken.MatchGevonden = False AndAlso zoeken.KentekenGevonden Then
            pa_KentekenIngave = ""
          End If
        End If

        NotifyPropertyChanged("pa_Klant")

      End If
    End Set
  End Property

  Public Property pa_KentekenIngave As String
    Get
      Return GetStringValue("pa_KentekenIngave")
    End Get
    Set(value As String)
      ' The ingave is uppercased before the comparison, so "ab-12" and "AB-12" count as the same
      ' value and cause no reload.
      If value IsNot Nothing Then
        value = value.ToUpper
      End If
      If GetStringValue("pa_KentekenIngave") <> value Then
        SetStringValue("pa_KentekenIngave", value)

        ' A non-empty ingave loads its kenteken row for the current filiaal, and an empty one
        ' drops the cache.
        If Not String.IsNullOrEmpty(value) Then
          m_Kenteken = DboKentekenRow.GetKenteken(ConnectionString, FixDBNullString(value, ""), pa_Filiaal)
        Else
          m_Kenteken = Nothing
        End If

        ' The driver (bestuurder) wins over the owner (eigenaar); when neither is positive,
        ' pa_Klant keeps its value. Because m_Kenteken is now set, the pa_Klant setter runs its
        ' own ZoekKentekenBijKlant check against this ingave.
        If m_Kenteken IsNot Nothing Then
          If FixDBNullInt(m_Kenteken.ken_Bestuurder, 0) > 0 Then
            pa_Klant = m_Kenteken.ken_Bestuurder
          ElseIf FixDBNullInt(m_Kenteken.ken_Eigenaar, 0) > 0 Then
            pa_Klant = m_Kenteken.ken_Eigenaar
          End If
        End If

        NotifyPropertyChanged("pa_KentekenIngave")
        ' pa_Kenteken is notified as well because its cached row has just changed.
        NotifyPropertyChanged("pa_Kenteken")

      End If
    End Set
  End Property

  Public Property pa_Opmerking As String
    Get
      Return GetStringValue("pa_Opmerking")
    End Get
    Set(value As String)
      If GetStringValue("pa_Opmerking") <> value Then
        SetStringValue("pa_Opmerking", value)

        NotifyPropertyChanged("pa_Opmerking")

      End If
    End Set
  End Property

  Public Property pa_Lock As DateTime
    Get
      Return GetDateTimeValue("pa_Lock")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("pa_Lock") <> value Then
        SetDateTimeValue("pa_Lock", value)

        NotifyPropertyChanged("pa_Lock")

      End If
    End Set
  End Property

  Public Property TmsCreate As DateTime
    Get
      Return GetDateTimeValue("TmsCreate")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("TmsCreate") <> value Then
        SetDateTimeValue("TmsCreate", value)

        NotifyPropertyChanged("TmsCreate")

      End If
    End Set
  End Property

  Public Property TmsUpdate As DateTime
    Get
      Return GetDateTimeValue("TmsUpdate")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("TmsUpdate") <> value Then
        SetDateTimeValue("TmsUpdate", value)

        NotifyPropertyChanged("TmsUpdate")

      End If
    End Set
  End Property

  Public Property Uid As Int16
    Get
      Return GetShortValue("Uid")
    End Get
    Set(value As Int16)
      If GetShortValue("Uid") <> value Then
        SetShortValue("Uid", value)

        NotifyPropertyChanged("Uid")

      End If
    End Set
  End Property

  Public Property pa_Brengtijd As DateTime
    Get
      Return GetDateTimeValue("pa_Brengtijd")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("pa_Brengtijd") <> value Then
        SetDateTimeValue("pa_Brengtijd", value)

        NotifyPropertyChanged("pa_Brengtijd")

      End If
    End Set
  End Property

  Public Property pa_Ophaaltijd As DateTime
    Get
      Return GetDateTimeValue("pa_Ophaaltijd")
    End Get
    Set(value As DateTime)
      If GetDateTimeValue("pa_Ophaaltijd") <> value Then
        SetDateTimeValue("pa_Ophaaltijd", value)

        NotifyPropertyChanged("pa_Ophaaltijd")

      End If
    End Set
  End Property

  Public Property pa_LeenautoId As Integer
    Get
      Return GetIntegerValue("pa_LeenautoId")
    End Get
    Set(value As Integer)
      If GetIntegerValue("pa_LeenautoId") <> value Then
        SetIntegerValue("pa_LeenautoId", value)

        NotifyPropertyChanged("pa_LeenautoId")

      End If
    End Set
  End Property

  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Properties of the new object read and write through the given row.
  ''' </summary>
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
  End Sub

End Class
