' Maps rows of the Rooster table, each tied to a user by rstr_Gebruiker and carrying a start and
' end time plus an rstr_Uitzondering flag that separates regular entries (0) from exceptions (1).
' Shared functions act on whole weeks: loading a week, deleting its regular entries, copying one
' week's regular entries to another week and user, and finding an overlapping entry. A week runs
' from the GetMondayOfWeek result at midnight to one second before seven days later, and a date
' left at its default is first replaced by a fixed early fallback. CopyWeekToWeek calls DeleteWeek
' on the target week before it reads and clones the source rows.
#Region " Imports "
Imports System
Imports System.Collections.Generic
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM
Imports Prinevia.Generic.MainLib
#End Region

#Region " DboRooster "

<Serializable> _
Public Class DboRoosterRow
    Inherits ExtDataRowMapper(Of DboRoosterRow)

#Region " Active DataSet "

    Friend Property ActiveDataSet As ExtDataSet = Nothing

#End Region

#Region " Properties "

    Public Property rstr_ID() As System.Guid
        Get
            Return Me.GetGUIDValue("rstr_ID")
        End Get
        Set(ByVal value As System.Guid)
            ' OrElse skips reading OverwriteMode when the values already differ.
            If Me.GetGUIDValue("rstr_ID") <> value OrElse Me.OverwriteMode Then
                Me.SetGUIDValue("rstr_ID", value)
                Me.NotifyPropertyChanged("rstr_ID")
            End If
        End Set
    End Property

    Public Property rstr_Gebruiker() As Int32
        Get
            Return Me.GetIntegerValue("rstr_Gebruiker")
        End Get
        Set(ByVal value As Int32)
            If Me.GetIntegerValue("rstr_Gebruiker") <> value OrElse Me.OverwriteMode Then
                Me.SetIntegerValue("rstr_Gebruiker", value)
                Me.NotifyPropertyChanged("rstr_Gebruiker")
            End If
        End Set
    End Property

    Public Property rstr_StartTijd() As DateTime
        Get
            Return Me.GetDateTimeValue("rstr_StartTijd")
        End Get
        Set(ByVal value As DateTime)
            If Me.GetDateTimeValue("rstr_StartTijd") <> value OrElse Me.OverwriteMode Then
                Me.SetDateTimeValue("rstr_StartTijd", value)
                Me.NotifyPropertyChanged("rstr_StartTijd")
            End If
        End Set
    End Property

    Public Property rstr_EindTijd() As DateTime
        Get
            Return Me.GetDateTimeValue("rstr_EindTijd")
        End Get
        Set(ByVal value As DateTime)
            If Me.GetDateTimeValue("rstr_EindTijd") <> value OrElse Me.OverwriteMode Then
                Me.SetDateTimeValue("rstr_EindTijd", value)
                Me.NotifyPropertyChanged("rstr_EindTijd")
            End If
        End Set
    End Property

    Public Property rstr_Absentie() As Boolean
        Get
            Return Me.GetBooleanValue("rstr_Absentie")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("rstr_Absentie") <> value OrElse Me.OverwriteMode Then
                Me.SetBooleanValue("rstr_Absentie", value)
                Me.NotifyPropertyChanged("rstr_Absentie")
            End If
        End Set
    End Property

    Public Property rstr_Uitzondering() As Boolean
        Get
            Return Me.GetBooleanValue("rstr_Uitzondering")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("rstr_Uitzondering") <> value OrElse Me.OverwriteMode Then
                Me.SetBooleanValue("rstr_Uitzondering", value)
                Me.NotifyPropertyChanged("rstr_Uitzondering")
            End If
        End Set
    End Property

    Public Property rstr_Titel() As String
        Get
            Return Me.GetStringValue("rstr_Titel")
        End Get
        Set(ByVal value As String)
            ' VB's <> on strings treats Nothing and "" as equal. Assigning "" where the getter
            ' returns Nothing, or the reverse, is therefore neither written nor announced unless
            ' OverwriteMode is on.
            If Me.GetStringValue("rstr_Titel") <> value OrElse Me.OverwriteMode Then
                Me.SetStringValue("rstr_Titel", value)
                Me.NotifyPropertyChanged("rstr_Titel")
            End If
        End Set
    End Property

    Public Property rstr_Omschrijving() As String
        Get
            Return Me.GetStringValue("rstr_Omschrijving")
        End Get
        Set(ByVal value As String)
            If Me.GetStringValue("rstr_Omschrijving") <> value OrElse Me.OverwriteMode Then
                Me.SetStringValue("rstr_Omschrijving", value)
                Me.NotifyPropertyChanged("rstr_Omschrijving")
            End If
        End Set
    End Property

    Public Property rstr_Kleur() As System.Drawing.Color
        Get
            ' The colour is stored as a packed 32-bit ARGB integer. Color.Red gives ToArgb() =
            ' &HFFFF0000, which is -65536 as an Int32, and FromArgb(-65536) returns an opaque red.
            ' A named colour comes back unnamed, with the same ARGB.
            Return System.Drawing.Color.FromArgb(Me.GetIntegerValue("rstr_Kleur"))
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' The test compares integers rather than Color values, so a named colour and an
            ' unnamed one with the same ARGB count as equal and nothing is written.
            If Me.GetIntegerValue("rstr_Kleur") <> value.ToArgb OrElse Me.OverwriteMode Then
                Me.SetIntegerValue("rstr_Kleur", value.ToArgb)
                Me.NotifyPropertyChanged("rstr_Kleur")
            End If
        End Set
    End Property

    Public Property rstr_HeleDag() As Boolean
        Get
            Return Me.GetBooleanValue("rstr_HeleDag")
        End Get
        Set(ByVal value As Boolean)
            If Me.GetBooleanValue("rstr_HeleDag") <> value OrElse Me.OverwriteMode Then
                Me.SetBooleanValue("rstr_HeleDag", value)
                Me.NotifyPropertyChanged("rstr_HeleDag")
            End If
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As System.Data.DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Returns the runtime Type of this mapper class without needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboRoosterRow)
    End Function

    ''' <summary>
    ''' Returns, ordered by start time, the user's regular entries that start or end within the week
    ''' containing dateInWeek. It adds the exception entries that start or end within that date's
    ''' calendar year. An entry that starts before the week and ends after it passes neither bound
    ''' test and is not included.
    ''' </summary>
    Public Shared Function GetWeekDataset(ByVal dbSession As IDbSession, ByVal gebruiker As Integer, ByVal dateInWeek As Date) As UpdatableDataSet
        ' A Date left at its default value gets the fixed fallback used by every method here. That
        ' fallback also lies below the threshold tested further down, so no exceptions are loaded
        ' for it.
        If dateInWeek = Nothing Then dateInWeek = New DateTime(1753, 1, 1)

        ' Bepalen eerste dag en laatste dag van de betreffende week
        Dim vanDatum As DateTime = GetMondayOfWeek(dateInWeek).Date
        ' Example: if the week start is day D at 00:00, totDatum is D+6 at 23:59:59, so the
        ' inclusive <= tests cover every whole second of the week.
        Dim totDatum As DateTime = vanDatum.AddDays(7).AddSeconds(-1)
        ' Bepalen eerste dag en laatste dag van het betreffende jaar
        Dim jaarVan As DateTime = New DateTime(dateInWeek.Year, 1, 1)
        ' The year comes from dateInWeek, not from the week start. For a week that spans the turn
        ' of the year, the exceptions loaded are those of the year the passed date falls in.
        Dim jaarTot As DateTime = jaarVan.AddYears(1).AddSeconds(-1)

        Dim sql As String = ""
        AddStr(sql, "SELECT * FROM Rooster WHERE rstr_Gebruiker=@p0 AND (")
        ' Regulier rooster
        AddStr(sql, "(((rstr_StartTijd >= @p1 AND rstr_StartTijd <= @p2) OR (rstr_EindTijd >= @p1 AND rstr_EindTijd <= @p2)) AND rstr_Uitzondering = 0)")
        ' Uitzonderingen van het betreffende jaar zichtbaar maken, onafhankelijk van de week
        If dateInWeek > New Date(1900, 1, 1) Then
            ' This clause is only added for a real date. For the fallback the query ends after the
            ' regular clause, and jaarVan and jaarTot are still passed but not referenced.
            AddStr(sql, "OR")
            AddStr(sql, "(((rstr_StartTijd >= @p3 AND rstr_StartTijd <= @p4) OR (rstr_EindTijd >= @p3 AND rstr_EindTijd <= @p4)) AND rstr_Uitzondering = 1)")
        End If

        AddStr(sql, ") ORDER BY rstr_StartTijd")
        ' The arguments fill @p0 to @p4 in order: user, week start, week end, year start, year
        ' end.
        Dim dc As DataCommand = DataCommand.Create(sql, gebruiker, vanDatum, totDatum, jaarVan, jaarTot)
        Return dbSession.GetUpdatableDataSet(dc)
    End Function

    ''' <summary>
    ''' Deletes only the user's regular entries (rstr_Uitzondering = 0) that start or end within the
    ''' week of dateInWeek, leaving exceptions and other users' entries in place. The function
    ''' returns whatever ExecuteNonQuery reports for the statement.
    ''' </summary>
    Public Shared Function DeleteWeek(ByVal connectionString As String, ByVal gebruiker As Integer, ByVal dateInWeek As Date) As Integer
        If dateInWeek = Nothing Then dateInWeek = New DateTime(1753, 1, 1)

        Dim ctx As New ExtDbContext(connectionString)

        ' Bepalen eerste dag en laatste dag van de betreffende week
        Dim vanDatum As DateTime = GetMondayOfWeek(dateInWeek).Date
        Dim totDatum As DateTime = vanDatum.AddDays(7).AddSeconds(-1)

        Dim sql As String = ""
        AddStr(sql, "DELETE FROM Rooster WHERE rstr_Gebruiker=@p0 AND (")
        ' Regulier rooster
        AddStr(sql, "(((rstr_StartTijd >= @p1 AND rstr_StartTijd <= @p2) OR (rstr_EindTijd >= @p1 AND rstr_EindTijd <= @p2)) AND rstr_Uitzondering = 0)")
        AddStr(sql, ")")
        Dim dc As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sql, gebruiker, vanDatum, totDatum)
        Return ctx.ExecuteNonQuery(dc)
    End Function

    ''' <summary>
    ''' Returns True once the source rows have been cloned and saved. Returns False when both dates
    ''' fall in the same week or the source load yields no dataset.
    ''' </summary>
    Public Shared Function CopyWeekToWeek(ByVal connectionString As String, ByVal gebruikerFrom As Integer, ByVal gebruikerTo As Integer, ByVal dateInWeekFrom As Date, ByVal dateInWeekTo As Date) As Boolean
        If dateInWeekFrom = Nothing Then dateInWeekFrom = New DateTime(1753, 1, 1)
        If dateInWeekTo = Nothing Then dateInWeekTo = New DateTime(1753, 1, 1)

        Dim ctx As New ExtDbContext(connectionString)

        ' Bepalen eerste dag en laatste dag van de betreffende weken
        Dim vanDatumFrom As DateTime = GetMondayOfWeek(dateInWeekFrom).Date
        Dim TotDatumFrom As DateTime = vanDatumFrom.AddDays(7).AddSeconds(-1)
        Dim vanDatumTo As DateTime = GetMondayOfWeek(dateInWeekTo).Date
        Dim TotDatumTo As DateTime = vanDatumTo.AddDays(7).AddSeconds(-1)

        ' This is the shift applied to every copied time; both starts are whole dates, so the time
        ' of day is kept. Example: with the source week starting at D and the target at D+14,
        ' verschil is 14 days, and an entry from D+1 09:00 to D+1 17:00 becomes D+15 09:00 to D+15
        ' 17:00.
        Dim verschil As TimeSpan = vanDatumTo.Subtract(vanDatumFrom)

        ' TotDatum is derived from vanDatum, so the second test matches the first. Together they
        ' refuse a copy within the same week, even between two different users, and return False
        ' without changing anything.
        If vanDatumFrom <> vanDatumTo AndAlso TotDatumFrom <> TotDatumTo Then
            ' Verwijder reguliere rooster voor de te vullen week
            DeleteWeek(connectionString, gebruikerTo, dateInWeekTo)

            ' Haal het bronrooster op
            Dim sql As String = ""
            AddStr(sql, "SELECT * FROM Rooster WHERE rstr_Gebruiker=@p0 AND (")
            ' Regulier rooster
            AddStr(sql, "(((rstr_StartTijd >= @p1 AND rstr_StartTijd <= @p2) OR (rstr_EindTijd >= @p1 AND rstr_EindTijd <= @p2)) AND rstr_Uitzondering = 0)")
            AddStr(sql, ") ORDER BY rstr_StartTijd")
            Dim dc As ExtSqlCommand = ExtSqlCommand.CreateWithParams(sql, gebruikerFrom, vanDatumFrom, TotDatumFrom)
            Dim eds As ExtDataSet = ctx.GetExtDataSet(dc)

            If eds IsNot Nothing Then
                ' Kopieer de reguliere rooster-regels vanuit de bron-week naar de te vullen week
                ' Regels worden eerst verzameld en vervolgens aan de dataset toegevoegd, 
                ' omdat anders de bronrecords eindeloos worden gekopieerd
                Dim drnts As New List(Of DataRow)
                For Each dr As DataRow In eds.Rows
                    ' eds.NewRow gives a row with the table's columns that is not yet in the
                    ' table, and the wrapper's setters edit that row.
                    Dim o As DboRoosterRow = New DboRoosterRow(eds.NewRow)
                    ' Copying the whole ItemArray takes every column from the source; the key,
                    ' user and times are then overwritten.
                    o.LinkedDataRow.ItemArray = dr.ItemArray
                    ' A fresh Guid keeps the clone from clashing with the key of the row it was
                    ' copied from.
                    o.rstr_ID = Guid.NewGuid
                    o.rstr_Gebruiker = gebruikerTo
                    o.rstr_StartTijd = o.rstr_StartTijd.Add(verschil)
                    o.rstr_EindTijd = o.rstr_EindTijd.Add(verschil)
                    drnts.Add(o.LinkedDataRow)
                Next
                For Each dr As DataRow In drnts
                    eds.Rows.Add(dr)
                Next
                ' Update sends the added rows back through the dataset; the source rows were only
                ' read.
                eds.Update()
                Return True
            End If
        End If
        Return False
    End Function

    Public Shared Function CheckOverlap(ByVal dbSession As IDbSession, ByVal gebruiker As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal isException As Boolean, ByVal id As Guid) As DboRoosterRow
        ' An entry counts when it starts before endDate and ends after startDate, so
        ' entries that merely touch a boundary do not overlap. Only entries of the same kind
        ' (regular or exception) are compared. The row with rstr_ID = id is skipped so that an
        ' entry being edited does not clash with itself.
        Dim sql As String = "SELECT TOP 1 * FROM Rooster WHERE rstr_Gebruiker=@p0 AND ((rstr_StartTijd < @p2 AND rstr_EindTijd > @p1) AND rstr_Uitzondering = @p3) AND rstr_ID <> @p4"
        ' The arguments fill @p0 to @p4 in order. TOP 1 without ORDER BY means that, when several
        ' entries overlap, any one of them may be returned.
        Dim dr As DataRow = dbSession.GetFirstDataRow(sql, gebruiker, startDate, endDate, isException, id)
        ' Nothing signals that no overlapping entry of the same kind exists.
        If dr IsNot Nothing Then
            Return New DboRoosterRow(dr)
        Else
            Return Nothing
        End If
    End Function

End Class
#End Region
