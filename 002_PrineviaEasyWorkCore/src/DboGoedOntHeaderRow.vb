' Represents a GoedOntHeader row and supplies shared helpers that work per branch on that table
' directly through ExtSqlCommand and a connection string. The read helpers return an ExtDataSet.
' NewGoederenOntvangst fetches only the table schema, fills a detached row with defaults and a
' freshly issued goederenontvangst number, then appends the row so the dataset holds one pending
' new row. DeleteGoederenOntvangst removes a goederenontvangst at once. Unlike the simpler row
' classes, each setter also writes when OverwriteMode is on, and the string setters use
' String.Equals, which tells Nothing apart from "". The instance connection string is either given
' to the constructor or requested lazily through the GetConnectionString event.
Imports System.Data.SqlTypes
Imports Prinevia.Generic
Imports Prinevia.QuickORM

''' <summary>
''' The Data Access Object (DAO) class for storing adn retrieving information about items related to the Dbo.GoedOntHeader table.
''' This is a typed entity object.
''' </summary>
<Serializable()>
Public Class DboGoedOntHeaderRow
    Inherits ExtDataRowMapper(Of DboGoedOntHeaderRow)

#Region "Factory"
    ''' <summary>
    ''' Returns the runtime Type of this class without needing an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboGoedOntHeaderRow)
    End Function
#End Region

#Region "Static methods for retrieving collections of our type from the database."
    ''' <summary>
    ''' Returns every header of one branch as an ExtDataSet. Unlike GetGoederenOntvangst, it does
    ''' not turn an empty result into Nothing, so a branch without headers yields whatever
    ''' GetExtDataSet returns for zero rows.
    ''' </summary>
    Public Shared Function GetGoederenOntvangstenDS(connectionstring As String, filiaalnr As Integer) As ExtDataSet
        Dim db As New ExtSqlCommand("SELECT * FROM GoedOntHeader WHERE goe_Filiaalnr = @filiaalnr", False, connectionstring)
        ' The branch number is bound as the @filiaalnr parameter rather than placed in the SQL
        ' text.
        db.AddSqlParameter("@filiaalnr", filiaalnr)
        Return db.GetExtDataSet
    End Function
    ''' <summary>
    ''' Get a specific Goederenontvangst.
    ''' </summary>
    ''' <param name="connectionstring">The datbase connectionstring</param>
    ''' <param name="ontvangstnr">The number of the goederenontvangst.</param>
    ''' <param name="filiaalnr">The branch which is related to the goederenontvangst.</param>
    ''' <returns>Returns a typed dataset (GoedOntHeader table) if successful. Returns Nothing if the goederenontvangst does not exists.</returns>
    Public Shared Function GetGoederenOntvangst(connectionstring As String, ontvangstnr As Integer, filiaalnr As Integer) As ExtDataSet
        ' Both ontvangstnr and filiaalnr must match, so the same number used in another branch is
        ' not returned.
        Dim db As New ExtSqlCommand("SELECT * FROM GoedOntHeader WHERE goe_GoedOntnr = @ontvangstnr AND goe_Filiaalnr = @filiaalnr", False, connectionstring)
        db.AddSqlParameter("@ontvangstnr", ontvangstnr)
        db.AddSqlParameter("@filiaalnr", filiaalnr)
        Dim dsd As ExtDataSet = db.GetExtDataSet
        ' Only the row count of the first table decides the outcome; zero rows yields Nothing and
        ' one or more yields the whole dataset.
        If dsd.Tables(0).Rows.Count > 0 Then
            Return dsd
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Create a new goederenontvangst for a specific branch. It is preloaded with default values.
    ''' </summary>
    ''' <param name="connectionstring">The database connectionstring.</param>
    ''' <param name="filiaalnr">The number of the branch that is related to the goederenontvangst.</param>
    ''' <returns>Returns a new typed dataset of type GoedOntHeader.</returns>
    Public Shared Function NewGoederenOntvangst(connectionstring As String, filiaalnr As Integer) As ExtDataSet
        ' TOP(0) returns no rows but still the table's columns, giving an empty table with the
        ' right schema in which to build the new row.
        Dim db As New ExtSqlCommand("SELECT TOP(0) * FROM GoedOntHeader", False, connectionstring)
        Dim dsd As ExtDataSet = db.GetExtDataSet
        Dim dt As DataTable = dsd.FirstTable
        ' NewRow creates a row with dt's columns that is not yet part of dt, so all the defaults
        ' below are set while the row is detached.
        Dim dr As DataRow = dt.NewRow()
        ' Uses the plain DataRow constructor, so this wrapper has no connection string of its own;
        ' only the helper's connectionstring argument is used below.
        Dim go As New DboGoedOntHeaderRow(dr)
        ' The number is requested from EwVolgnummer with the key "Goederenontvnr" on the same
        ' connection string. It is fetched here, before anything is saved to GoedOntHeader.
        go.goe_GoedOntnr = EwVolgnummer.GetVolgnummer(connectionstring, "Goederenontvnr")
        ' CShort throws an OverflowException for branch numbers outside -32768 to 32767, for
        ' example 40000, because goe_Filiaalnr is a Short.
        go.goe_Filiaalnr = CShort(filiaalnr)
        ' Text columns are given "" explicitly rather than keeping whatever value NewRow gave
        ' them.
        go.goe_Adres = ""
        go.goe_AfhalenBezorgen = ""
        go.goe_AflDatumTijd = Now()
        ' Only the date part is kept here, so a call at 14:35 stores midnight of the same day. The
        ' other date fields below keep the full current time.
        go.goe_Boekingsdatum = Now().Date
        go.goe_ContactPers = ""
        go.goe_DocumentDatum = Now()
        go.goe_Documentnr = ""
        go.goe_DocumentOpm = ""
        go.goe_Faxnr = ""
        go.goe_GoedOntDatum = Now()
        go.goe_Inkopernaam = ""
        ' -1 is the only negative default in this list; the other numeric fields start at 0.
        go.goe_Inkopernr = -1
        go.goe_Internelevering = False
        go.goe_InternRegelnr = 0
        go.goe_ISOCode = "EUR"
        ' Pairs the "EUR" currency code with a Koers of 1.
        go.goe_Koers = 1
        go.goe_LaatsteMutatiedatum = Now()
        go.goe_Land = ""
        go.goe_Leversoort = 0
        go.goe_LeversoortOmschrijving = ""
        go.goe_Levnr = 0
        go.goe_Naam = ""
        go.goe_Nr = ""
        go.goe_PartsnetStatus = 0
        go.goe_Plaats = ""
        go.goe_PNPakbonTotaalWaarde = 0
        go.goe_Postcode = ""
        go.goe_Referentie = ""
        go.goe_Soort = 0
        go.goe_Status = 0
        go.goe_Telefoonnr = ""
        go.goe_TotaalbedragExclBtw = 0


        ' The row is added only after every default is set, so it enters dt as a single new row
        ' and the dataset reports pending changes for a later save. The wrapper go itself is
        ' discarded; callers reach the new row through the returned dataset's first table.
        dt.Rows.Add(go.LinkedDataRow)
        Return dsd
    End Function

    ''' <summary>
    ''' Runs the DELETE immediately, matching both keys. Nothing is returned, so a number that does
    ''' not exist passes without notice, while errors from ExecuteNonQuery reach the caller because
    ''' nothing here catches them.
    ''' </summary>
    Public Shared Sub DeleteGoederenOntvangst(connectionstring As String, ontvangstnr As Integer, filiaalnr As Integer)
        Dim db As New ExtSqlCommand("DELETE FROM GoedOntHeader WHERE (goe_GoedOntnr = @ontvangstnr) AND (goe_Filiaalnr = @filiaalnr)", False, connectionstring)
        db.AddSqlParameter("@ontvangstnr", ontvangstnr)
        db.AddSqlParameter("@filiaalnr", filiaalnr)
        db.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Saves pending changes of m_DS and reports the outcome. It returns True only when m_DS is
    ''' set, has changes and Update completes; no dataset, no changes or an exception during Update
    ''' all give False.
    ''' </summary>
    Public Function StoreVoorraadCorrectieRegelsDS() As Boolean
        Dim result As Boolean = False
        If m_DS IsNot Nothing Then
            If m_DS.HasChanges Then
                Try
                    m_DS.Update()
                    result = True
                Catch ex As Exception

                End Try
            End If
        End If
        Return result
    End Function

#End Region
    ''' <summary>
    ''' Stores the connection string given with the row, so ConnectionString returns it without
    ''' raising GetConnectionString, unless the string is empty.
    ''' </summary>
    Sub New(dr As DataRow, connectionstring As String)
        MyBase.New(dr)
        m_ConnectionString = connectionstring
    End Sub
#Region "Table column Properties"
    Public Property goe_Filiaalnr As Short
        Get
            Return GetShortValue("goe_Filiaalnr")
        End Get
        Set(Value As Short)
            ' Or, not OrElse, evaluates both sides. When OverwriteMode is true the value is
            ' written and the notification raised even if nothing changed, for example when
            ' assigning 5 over 5.
            If GetShortValue("goe_Filiaalnr") <> Value Or OverwriteMode Then
                SetShortValue("goe_Filiaalnr", Value)
                NotifyPropertyChanged("goe_Filiaalnr")
            End If
        End Set
    End Property

    Public Property goe_GoedOntnr As Integer
        Get
            Return GetIntegerValue("goe_GoedOntnr")
        End Get
        Set(Value As Integer)
            ' NewGoederenOntvangst fills this from EwVolgnummer; setting it afterwards overwrites
            ' the issued number only in the row, not in the sequence.
            If GetIntegerValue("goe_GoedOntnr") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_GoedOntnr", Value)
                NotifyPropertyChanged("goe_GoedOntnr")
            End If
        End Set
    End Property

    Public Property goe_Levnr As Integer
        Get
            Return GetIntegerValue("goe_Levnr")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("goe_Levnr") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_Levnr", Value)
                NotifyPropertyChanged("goe_Levnr")
            End If
        End Set
    End Property

    Public Property goe_Leversoort As Integer
        Get
            Return GetIntegerValue("goe_Leversoort")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("goe_Leversoort") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_Leversoort", Value)
                NotifyPropertyChanged("goe_Leversoort")
            End If
        End Set
    End Property

    Public Property goe_LeversoortOmschrijving As String
        Get
            Return GetStringValue("goe_LeversoortOmschrijving")
        End Get
        Set(Value As String)
            ' String.Equals tells Nothing apart from "", so replacing Nothing with "" counts as a
            ' change here. A VB <> comparison would treat the two as equal and skip the write.
            If Not String.Equals(GetStringValue("goe_LeversoortOmschrijving"), Value) Or OverwriteMode Then
                SetStringValue("goe_LeversoortOmschrijving", Value)
                NotifyPropertyChanged("goe_LeversoortOmschrijving")
            End If
        End Set
    End Property

    Public Property goe_Naam As String
        Get
            Return GetStringValue("goe_Naam")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Naam"), Value) Or OverwriteMode Then
                SetStringValue("goe_Naam", Value)
                NotifyPropertyChanged("goe_Naam")
            End If
        End Set
    End Property

    Public Property goe_ContactPers As String
        Get
            Return GetStringValue("goe_ContactPers")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_ContactPers"), Value) Or OverwriteMode Then
                SetStringValue("goe_ContactPers", Value)
                NotifyPropertyChanged("goe_ContactPers")
            End If
        End Set
    End Property

    Public Property goe_Adres As String
        Get
            Return GetStringValue("goe_Adres")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Adres"), Value) Or OverwriteMode Then
                SetStringValue("goe_Adres", Value)
                NotifyPropertyChanged("goe_Adres")
            End If
        End Set
    End Property

    Public Property goe_Nr As String
        Get
            Return GetStringValue("goe_Nr")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Nr"), Value) Or OverwriteMode Then
                SetStringValue("goe_Nr", Value)
                NotifyPropertyChanged("goe_Nr")
            End If
        End Set
    End Property

    Public Property goe_Postcode As String
        Get
            Return GetStringValue("goe_Postcode")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Postcode"), Value) Or OverwriteMode Then
                SetStringValue("goe_Postcode", Value)
                NotifyPropertyChanged("goe_Postcode")
            End If
        End Set
    End Property

    Public Property goe_Plaats As String
        Get
            Return GetStringValue("goe_Plaats")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Plaats"), Value) Or OverwriteMode Then
                SetStringValue("goe_Plaats", Value)
                NotifyPropertyChanged("goe_Plaats")
            End If
        End Set
    End Property

    Public Property goe_Land As String
        Get
            Return GetStringValue("goe_Land")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Land"), Value) Or OverwriteMode Then
                SetStringValue("goe_Land", Value)
                NotifyPropertyChanged("goe_Land")
            End If
        End Set
    End Property

    Public Property goe_Telefoonnr As String
        Get
            Return GetStringValue("goe_Telefoonnr")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Telefoonnr"), Value) Or OverwriteMode Then
                SetStringValue("goe_Telefoonnr", Value)
                NotifyPropertyChanged("goe_Telefoonnr")
            End If
        End Set
    End Property

    Public Property goe_Faxnr As String
        Get
            Return GetStringValue("goe_Faxnr")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Faxnr"), Value) Or OverwriteMode Then
                SetStringValue("goe_Faxnr", Value)
                NotifyPropertyChanged("goe_Faxnr")
            End If
        End Set
    End Property

    Public Property goe_AfhalenBezorgen As String
        Get
            Return GetStringValue("goe_AfhalenBezorgen")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_AfhalenBezorgen"), Value) Or OverwriteMode Then
                SetStringValue("goe_AfhalenBezorgen", Value)
                NotifyPropertyChanged("goe_AfhalenBezorgen")
            End If
        End Set
    End Property

    Public Property goe_AflDatumTijd As Date
        Get
            Return GetDateTimeValue("goe_AflDatumTijd")
        End Get
        Set(Value As Date)
            ' Date comparison covers the full date and time, so any difference of even one tick
            ' counts as a change.
            If GetDateTimeValue("goe_AflDatumTijd") <> Value Or OverwriteMode Then
                SetDateTimeValue("goe_AflDatumTijd", Value)
                NotifyPropertyChanged("goe_AflDatumTijd")
            End If
        End Set
    End Property

    Public Property goe_Referentie As String
        Get
            Return GetStringValue("goe_Referentie")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Referentie"), Value) Or OverwriteMode Then
                SetStringValue("goe_Referentie", Value)
                NotifyPropertyChanged("goe_Referentie")
            End If
        End Set
    End Property

    Public Property goe_GoedOntDatum As Date
        Get
            Return GetDateTimeValue("goe_GoedOntDatum")
        End Get
        Set(Value As Date)
            If GetDateTimeValue("goe_GoedOntDatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("goe_GoedOntDatum", Value)
                NotifyPropertyChanged("goe_GoedOntDatum")
            End If
        End Set
    End Property

    Public Property goe_LaatsteMutatiedatum As Date
        Get
            Return GetDateTimeValue("goe_LaatsteMutatiedatum")
        End Get
        Set(Value As Date)
            ' Set to Now only by NewGoederenOntvangst; changing other properties through their
            ' setters does not update it.
            If GetDateTimeValue("goe_LaatsteMutatiedatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("goe_LaatsteMutatiedatum", Value)
                NotifyPropertyChanged("goe_LaatsteMutatiedatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal &lt;&gt; compares numeric value only, so 1.0 and 1.00 are equal and cause no write
    ''' unless OverwriteMode is on.
    ''' </summary>
    Public Property goe_TotaalbedragExclBtw As Decimal
        Get
            Return GetDecimalValue("goe_TotaalbedragExclBtw")
        End Get
        Set(Value As Decimal)
            If GetDecimalValue("goe_TotaalbedragExclBtw") <> Value Or OverwriteMode Then
                SetDecimalValue("goe_TotaalbedragExclBtw", Value)
                NotifyPropertyChanged("goe_TotaalbedragExclBtw")
            End If
        End Set
    End Property

    Public Property goe_Status As Short
        Get
            Return GetShortValue("goe_Status")
        End Get
        Set(Value As Short)
            ' Stored as a Short; NewGoederenOntvangst starts it at 0.
            If GetShortValue("goe_Status") <> Value Or OverwriteMode Then
                SetShortValue("goe_Status", Value)
                NotifyPropertyChanged("goe_Status")
            End If
        End Set
    End Property

    Public Property goe_Soort As Integer
        Get
            Return GetIntegerValue("goe_Soort")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("goe_Soort") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_Soort", Value)
                NotifyPropertyChanged("goe_Soort")
            End If
        End Set
    End Property

    Public Property goe_Inkopernr As Integer
        Get
            Return GetIntegerValue("goe_Inkopernr")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("goe_Inkopernr") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_Inkopernr", Value)
                NotifyPropertyChanged("goe_Inkopernr")
            End If
        End Set
    End Property

    Public Property goe_Inkopernaam As String
        Get
            Return GetStringValue("goe_Inkopernaam")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Inkopernaam"), Value) Or OverwriteMode Then
                SetStringValue("goe_Inkopernaam", Value)
                NotifyPropertyChanged("goe_Inkopernaam")
            End If
        End Set
    End Property

    Public Property goe_ISOCode As String
        Get
            Return GetStringValue("goe_ISOCode")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_ISOCode"), Value) Or OverwriteMode Then
                SetStringValue("goe_ISOCode", Value)
                NotifyPropertyChanged("goe_ISOCode")
            End If
        End Set
    End Property

    Public Property goe_Koers As Decimal
        Get
            Return GetDecimalValue("goe_Koers")
        End Get
        Set(Value As Decimal)
            If GetDecimalValue("goe_Koers") <> Value Or OverwriteMode Then
                SetDecimalValue("goe_Koers", Value)
                NotifyPropertyChanged("goe_Koers")
            End If
        End Set
    End Property

    Public Property goe_PartsnetStatus As Short
        Get
            Return GetShortValue("goe_PartsnetStatus")
        End Get
        Set(Value As Short)
            If GetShortValue("goe_PartsnetStatus") <> Value Or OverwriteMode Then
                SetShortValue("goe_PartsnetStatus", Value)
                NotifyPropertyChanged("goe_PartsnetStatus")
            End If
        End Set
    End Property

    Public Property goe_Internelevering As Boolean
        Get
            Return GetBooleanValue("goe_Internelevering")
        End Get
        Set(Value As Boolean)
            ' For a Boolean, the only real change is a flip between True and False; with
            ' OverwriteMode on, the same value is rewritten and notified anyway.
            If GetBooleanValue("goe_Internelevering") <> Value Or OverwriteMode Then
                SetBooleanValue("goe_Internelevering", Value)
                NotifyPropertyChanged("goe_Internelevering")
            End If
        End Set
    End Property

    Public Property goe_Documentnr As String
        Get
            Return GetStringValue("goe_Documentnr")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_Documentnr"), Value) Or OverwriteMode Then
                SetStringValue("goe_Documentnr", Value)
                NotifyPropertyChanged("goe_Documentnr")
            End If
        End Set
    End Property

    Public Property goe_DocumentDatum As Date
        Get
            Return GetDateTimeValue("goe_DocumentDatum")
        End Get
        Set(Value As Date)
            If GetDateTimeValue("goe_DocumentDatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("goe_DocumentDatum", Value)
                NotifyPropertyChanged("goe_DocumentDatum")
            End If
        End Set
    End Property

    Public Property goe_DocumentOpm As String
        Get
            Return GetStringValue("goe_DocumentOpm")
        End Get
        Set(Value As String)
            If Not String.Equals(GetStringValue("goe_DocumentOpm"), Value) Or OverwriteMode Then
                SetStringValue("goe_DocumentOpm", Value)
                NotifyPropertyChanged("goe_DocumentOpm")
            End If
        End Set
    End Property

    Public Property goe_Boekingsdatum As Date
        Get
            Return GetDateTimeValue("goe_Boekingsdatum")
        End Get
        Set(Value As Date)
            ' This setter keeps any time part it is given; only NewGoederenOntvangst strips the
            ' time with .Date.
            If GetDateTimeValue("goe_Boekingsdatum") <> Value Or OverwriteMode Then
                SetDateTimeValue("goe_Boekingsdatum", Value)
                NotifyPropertyChanged("goe_Boekingsdatum")
            End If
        End Set
    End Property

    Public Property goe_InternRegelnr As Integer
        Get
            Return GetIntegerValue("goe_InternRegelnr")
        End Get
        Set(Value As Integer)
            If GetIntegerValue("goe_InternRegelnr") <> Value Or OverwriteMode Then
                SetIntegerValue("goe_InternRegelnr", Value)
                NotifyPropertyChanged("goe_InternRegelnr")
            End If
        End Set
    End Property

    Public Property goe_PNPakbonTotaalWaarde As Decimal
        Get
            Return GetDecimalValue("goe_PNPakbonTotaalWaarde")
        End Get
        Set(Value As Decimal)
            If GetDecimalValue("goe_PNPakbonTotaalWaarde") <> Value Or OverwriteMode Then
                SetDecimalValue("goe_PNPakbonTotaalWaarde", Value)
                NotifyPropertyChanged("goe_PNPakbonTotaalWaarde")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uid, TmsUpdate and TmsCreate are not assigned by NewGoederenOntvangst, so a new row keeps
    ''' whatever NewRow gave these columns.
    ''' </summary>
    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(Value As Short)
            If GetShortValue("Uid") <> Value Or OverwriteMode Then
                SetShortValue("Uid", Value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Property TmsUpdate As Date
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(Value As Date)
            If GetDateTimeValue("TmsUpdate") <> Value Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", Value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(Value As Date)
            If GetDateTimeValue("TmsCreate") <> Value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", Value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

#End Region
#Region "General properties and methods."
    ''' <summary>
    ''' The dataset that StoreVoorraadCorrectieRegelsDS saves. While it is Nothing, that method
    ''' returns False.
    ''' </summary>
    Private m_DS As ExtDataSet
    ''' <summary>
    ''' Starts as "", so the first ConnectionString read falls through to the GetConnectionString
    ''' event unless a constructor or the setter has filled it.
    ''' </summary>
    Private m_ConnectionString As String = ""
    ''' <summary>
    ''' ByRef lets a handler write the connection string straight into m_ConnectionString. With no
    ''' handler attached, the value stays empty and is returned as is.
    ''' </summary>
    Public Event GetConnectionString(ByRef connection As String)
    Public Property ConnectionString As String
        Get
            ' The event is raised on every read while the value is null or empty, not just on the
            ' first read. Once a handler supplies a non-empty string, later reads return it
            ' without raising the event.
            If String.IsNullOrEmpty(m_ConnectionString) Then
                RaiseEvent GetConnectionString(m_ConnectionString)
            End If
            Return m_ConnectionString
        End Get
        Set(value As String)
            ' Assigning "" or Nothing makes the next read ask the event again.
            m_ConnectionString = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Wraps a row without a connection string, so ConnectionString then relies on the setter or
    ''' the event.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
#End Region
End Class
