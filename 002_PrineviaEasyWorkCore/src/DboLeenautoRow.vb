' Maps rows of the Leenauto table onto typed properties and provides shared helpers that load,
' create and delete them through an IDbSession. Setters write the column and notify only when the
' value differs or OverwriteMode is on. Lookup by id returns an UpdatableDataSet, lookup by the
' kenteken guid wraps every matching row in a mapper, and an empty data set supplies the table's
' columns for new rows. Before deleting, the planning is checked for appointments that still use
' the car, and the delete is refused while any remain.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboLeenautoRow
    Inherits ExtDataRowMapper(Of DboLeenautoRow)

    Public Property la_Id As Integer
        Get
            Return GetIntegerValue("la_Id")
        End Get
        Set(ByVal Value As Integer)
            ' When the value is unchanged and OverwriteMode is off, nothing is written and no
            ' notification is raised.
            If GetIntegerValue("la_Id") <> Value Or OverwriteMode Then
                SetIntegerValue("la_Id", Value)
                NotifyPropertyChanged("la_Id")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Several rows can share this guid; GetLeenautosByGuid returns all of them.
    ''' </summary>
    Public Property la_KentekenGuid As Guid
        Get
            Return GetGUIDValue("la_KentekenGuid")
        End Get
        Set(ByVal Value As Guid)
            If GetGUIDValue("la_KentekenGuid") <> Value Or OverwriteMode Then
                SetGUIDValue("la_KentekenGuid", Value)
                NotifyPropertyChanged("la_KentekenGuid")
            End If
        End Set
    End Property

    Public Property la_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("la_InternArtikelnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("la_InternArtikelnr") <> Value Or OverwriteMode Then
                SetIntegerValue("la_InternArtikelnr", Value)
                NotifyPropertyChanged("la_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property la_Naam As String
        Get
            Return GetStringValue("la_Naam")
        End Get
        Set(ByVal Value As String)
            ' String.Equals treats Nothing and an empty string as different values, so switching
            ' between them writes and notifies.
            If Not String.Equals(GetStringValue("la_Naam"), Value) Or OverwriteMode Then
                SetStringValue("la_Naam", Value)
                NotifyPropertyChanged("la_Naam")
            End If
        End Set
    End Property

    Public Property la_Opmerkingen As String
        Get
            Return GetStringValue("la_Opmerkingen")
        End Get
        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("la_Opmerkingen"), Value) Or OverwriteMode Then
                SetStringValue("la_Opmerkingen", Value)
                NotifyPropertyChanged("la_Opmerkingen")
            End If
        End Set
    End Property

    Public Property la_Filiaalnr As Integer
        Get
            Return GetIntegerValue("la_Filiaalnr")
        End Get
        Set(ByVal Value As Integer)
            If GetIntegerValue("la_Filiaalnr") <> Value Or OverwriteMode Then
                SetIntegerValue("la_Filiaalnr", Value)
                NotifyPropertyChanged("la_Filiaalnr")
            End If
        End Set
    End Property

    Public Property la_NietPlanbaar As Boolean
        Get
            Return GetBooleanValue("la_NietPlanbaar")
        End Get
        Set(ByVal Value As Boolean)
            If GetBooleanValue("la_NietPlanbaar") <> Value Or OverwriteMode Then
                SetBooleanValue("la_NietPlanbaar", Value)
                NotifyPropertyChanged("la_NietPlanbaar")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Hands back the data set rather than a mapper, leaving reading or editing its rows to the
    ''' caller.
    ''' </summary>
    Public Shared Function GetLeenautoById(dbSession As IDbSession, leenautoId As Integer) As UpdatableDataSet
        Return dbSession.GetUpdatableDataSet("SELECT * FROM Leenauto WHERE la_Id = @p0", leenautoId)
    End Function

    Public Shared Function GetLeenautosByGuid(dbSession As IDbSession, leenautoGuid As Guid) As List(Of DboLeenautoRow)
        Dim rv As New List(Of DboLeenautoRow)
        ' Only the first table of the result is read; no match gives an empty list.
        Dim uds = dbSession.GetUpdatableDataSet("SELECT * FROM Leenauto WHERE la_KentekenGuid = @p0", leenautoGuid)
        For Each r As DataRow In uds.FirstTable.Rows
            rv.Add(New DboLeenautoRow(r))
        Next
        Return rv
    End Function

    Public Shared Function GetEmptyDataSet(dbSession As IDbSession) As UpdatableDataSet
        ' TOP 0 returns the Leenauto columns without any rows, which gives a data set with the
        ' table's schema to add new rows to.
        Return dbSession.GetUpdatableDataSet("SELECT TOP 0 * FROM Leenauto")
    End Function

    Public Shared Function DeleteLeenautoById(dbSession As IDbSession, leenautoId As Integer) As Integer
        ' Counts appointments for this car whose pickup time is at or after midnight today, or
        ' that carry a recurrence id other than Guid.Empty. Now.Date drops the time of day, so an
        ' appointment earlier today still counts. Example: a one-off appointment yesterday does
        ' not count, one today at 08:00 does.
        Dim tellerAfspraaknummers As Integer = dbSession.ExecuteScalar(Of Integer)("SELECT ISNULL(COUNT(*), 0) FROM PlanningAfspraak WHERE pa_LeenautoId = @p0 AND (pa_Ophaaltijd >= @p1 OR (pa_HerhalingID IS NOT NULL AND pa_HerhalingID <> @p2))", leenautoId, Now.Date, Guid.Empty)
        ' Any counted appointment aborts the method before the DELETE runs, so nothing is removed
        ' and the caller receives the message in the exception.
        If tellerAfspraaknummers > 0 Then
            Throw New ApplicationException("Dit leenautotype staat nog gepland in de toekomst of in een herhalende afspraak.__Deze kan niet worden verwijderd.")
        End If

        ' Returns the number of deleted rows, 0 when no row has this id.
        Return dbSession.ExecuteNonQuery("DELETE FROM Leenauto WHERE la_Id = @p0", leenautoId)
    End Function
End Class
