Imports System.Data.SqlClient
Imports Prinevia.Common
Imports Prinevia.QuickORM

''' <summary>
''' Row wrapper over the apkform table, keyed by the Guid apkf_ID. Only rows obtained through
''' GetCreateActiveRecord carry an ActiveDataSet, so only those can be saved with
''' UpdateActiveRecord.
''' </summary>
<Serializable()>
Public Class DboAPKFormRow
    Inherits ExtDataRowMapper(Of DboAPKFormRow)
    ''' <summary>
    ''' The dataset the row was loaded into. UpdateActiveRecord writes back through it, and both
    ''' constructors clear it.
    ''' </summary>
    Private _ActiveDataSet As ExtDataSet
    ''' <summary>
    ''' Friend, so only code in this assembly can attach or replace the dataset.
    ''' GetCreateActiveRecord sets it right after building the row, because both constructors leave
    ''' it as Nothing.
    ''' </summary>
    Friend Property ActiveDataSet As ExtDataSet
        Get
            Return _ActiveDataSet
        End Get
        Set(value As ExtDataSet)
            _ActiveDataSet = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the Type of this class without creating an instance or querying the database.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboAPKFormRow)
    End Function

    ''' <summary>
    ''' Each call runs one query against apkform just to learn its columns, so repeated calls repeat
    ''' that round trip.
    ''' </summary>
    Public Shared Function GetEmptyRow(connectionString As String) As DboAPKFormRow
        Dim dt As DataTable
        ' TOP (0) fetches the column layout without any data. The row from NewRow is detached
        ' and has no ActiveDataSet, so UpdateActiveRecord does not save it.
        dt = (New ExtSqlCommand("SELECT TOP (0) * FROM apkform", False, connectionString)).GetDataTable
        ' When GetDataTable gives Nothing, the caller gets Nothing. Otherwise NewRow builds a row
        ' with the table's columns. FillDefaultSQLValues is not applied here, so the values come
        ' only from the DataTable as the query returned it, unlike rows made by
        ' GetCreateActiveRecord for a non-empty ID.
        Return If(dt Is Nothing, Nothing, New DboAPKFormRow(dt.NewRow))
    End Function

    ''' <summary>
    ''' Uses the same SELECT as GetCreateActiveRecord but takes only the first DataRow instead of
    ''' keeping a dataset. That makes it a read-only lookup as far as this class is concerned.
    ''' </summary>
    Public Shared Function GetRecord(connectionString As String, id As Guid) As DboAPKFormRow
        Dim dr As DataRow
        Dim cmd As ExtSqlCommand
        Dim row As DboAPKFormRow = Nothing
        ' Returns Nothing when no record has this ID. The row is not linked to a dataset, so
        ' it cannot be saved through UpdateActiveRecord.
        cmd = New ExtSqlCommand("SELECT TOP (1) * FROM apkform WHERE (apkf_ID = @id)", False, connectionString)
        ' The ID is bound as a parameter value and is never spliced into the SQL text, so any
        ' Guid, Guid.Empty included, gives the same statement shape.
        cmd.AddSqlParameter("id", id)
        ' A Nothing result, as when no record matches, leaves row as Nothing and skips the
        ' wrapping.
        dr = cmd.GetFirstDataRow()
        If dr IsNot Nothing Then
            row = New DboAPKFormRow(dr)
        End If
        Return row
    End Function

    ''' <summary>
    ''' Works straight on the table and touches no DboAPKFormRow in memory. A row loaded earlier for
    ''' this ID keeps its values and its ActiveDataSet.
    ''' </summary>
    Public Shared Function DeleteRecord(connectionString As String, id As Guid) As Boolean
        Dim cmd As ExtSqlCommand
        ' The DELETE has no TOP, so every row with this apkf_ID is removed. The Boolean only says
        ' whether that count was above zero, not how many rows went.
        cmd = New ExtSqlCommand("DELETE FROM apkform WHERE (apkf_ID = @id)", False, connectionString)
        cmd.AddSqlParameter("id", id)
        ' True only when at least one row was removed. An unknown ID gives False.
        Return cmd.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' The fresh ID is non-empty, so the call takes the branch that first runs
    ''' FillDefaultSQLValues. The new row's other columns start from those table defaults, and
    ''' nothing is stored until UpdateActiveRecord succeeds.
    ''' </summary>
    Public Shared Function CreateActiveRecord(connectionString As String) As DboAPKFormRow
        ' Always a non-empty ID with creation allowed, so the row returned for an unknown ID
        ' is a new detached row carrying that fresh ID.
        Return GetCreateActiveRecord(connectionString, Guid.NewGuid(), True)
    End Function

    ''' <summary>
    ''' Never creates a row. An unknown ID and Guid.Empty both give Nothing. A found record comes
    ''' back attached to its dataset, so edits made through the setters can be saved with
    ''' UpdateActiveRecord.
    ''' </summary>
    Public Shared Function GetActiveRecord(connectionString As String, id As Guid) As DboAPKFormRow
        Return GetCreateActiveRecord(connectionString, id, False)
    End Function

    ''' <summary>
    ''' Loads the record with this ID into a dataset kept on the row, or, when allowed, prepares
    ''' a new detached row. Returns Nothing when no dataset or first table comes back.
    ''' </summary>
    Public Shared Function GetCreateActiveRecord(connectionString As String, id As Guid, allowCreateNew As Boolean) As DboAPKFormRow
        Dim ds As ExtDataSet
        Dim cmd As ExtSqlCommand
        Dim row As DboAPKFormRow = Nothing
        ' Same query as GetRecord, but the result is loaded into a whole dataset. The returned row
        ' stays tied to a table that the dataset's Update can write back.
        cmd = New ExtSqlCommand("SELECT TOP (1) * FROM apkform WHERE (apkf_ID = @id)", False, connectionString)
        cmd.AddSqlParameter("id", id)
        ' This dataset is the one stored in ActiveDataSet. Each call makes its own, so two rows
        ' loaded for the same ID do not share state.
        ds = cmd.GetExtDataSet()
        ' Both checks must pass, or row stays Nothing even when allowCreateNew is set.
        If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing Then
            ' Guid.Empty never loads a record. It only yields a new row with a fresh ID when
            ' allowCreateNew is set, and Nothing otherwise.
            If id <> Guid.Empty Then
                ' Applied to the table before any NewRow call, so a new row is created after
                ' the defaults are set. The Guid.Empty path skips this call.
                ExtSqlGlobalFunctions.FillDefaultSQLValues(ds.Tables(0), "apkform", connectionString)
                ' The test allowCreateNew <> False is the same as allowCreateNew.
                If ds.Tables(0).Rows.Count = 0 AndAlso allowCreateNew <> False Then
                    ' NewRow uses the table's schema, including the defaults just filled, but the
                    ' row is not yet in Rows. UpdateActiveRecord adds it before saving.
                    row = New DboAPKFormRow(ds.Tables(0).NewRow)
                    ' Attaching the dataset here is what lets UpdateActiveRecord insert this row
                    ' later. Without it the save returns False.
                    row.ActiveDataSet = ds
                    ' A new row takes the caller's ID rather than a generated one.
                    row.apkf_ID = id
                ElseIf ds.Tables(0).Rows.Count > 0 Then
                    ' With TOP (1) and a match, Rows(0) is the only row. It is already in the
                    ' table, so changes made through the setters alter this row in place within
                    ' ds.
                    row = New DboAPKFormRow(ds.Tables(0).Rows(0))
                    row.ActiveDataSet = ds
                End If
            Else
                If allowCreateNew Then
                    ' Example: GetCreateActiveRecord(cs, Guid.Empty, True) returns a row whose
                    ' apkf_ID is a new random Guid, not Guid.Empty. A caller that wants to reload
                    ' it must read row.apkf_ID rather than reuse the ID it passed in.
                    row = New DboAPKFormRow(ds.Tables(0).NewRow)
                    row.ActiveDataSet = ds
                    ' A fresh ID is set here because an empty ID cannot identify a record.
                    row.apkf_ID = Guid.NewGuid
                End If
            End If
        End If
        ' Nothing in four cases: no dataset or first table; a non-empty ID with no match and
        ' creation not allowed; Guid.Empty with creation not allowed; and the query finding
        ' nothing where the branches above leave row unset.
        Return row
    End Function

    ''' <summary>
    ''' Saves through the dataset kept on the row. It returns True when the add and the dataset
    ''' update finish without an exception, and False otherwise, without telling which step failed.
    ''' </summary>
    Public Function UpdateActiveRecord() As Boolean
        Dim ok As Boolean = False
        If ActiveDataSet IsNot Nothing Then
            Try
                ' A row made by NewRow is detached. It must join the table first, otherwise
                ' the dataset update has nothing to insert.
                If LinkedDataRow.RowState = DataRowState.Detached Then
                    ' Rows.Add moves the row from Detached to Added. A row loaded from the
                    ' database is already in the table, so for it this step is skipped and only
                    ' its edits are sent.
                    ActiveDataSet.Tables(0).Rows.Add(LinkedDataRow)
                End If
                ' Any exception from the add or the update ends in False and is not passed on.
                ' If the update fails after the add, the row stays in the table as added. A
                ' retry then skips the add and tries the insert again.
                ActiveDataSet.Update()
                ' Reached only when Update returns normally. Nothing here checks how many rows the
                ' database reports as written.
                ok = True
            Catch ex As Exception
            End Try
        End If
        ' Also False when the row has no ActiveDataSet.
        Return ok
    End Function

    Public Overloads Property apkf_ID() As Guid
        Get
            Return Me.GetGUIDValue("apkf_ID")
        End Get
        Set(value As Guid)
            ' Unlike the Afbeeldingen setters there is no OverwriteMode check, so assigning
            ' the current ID neither writes nor notifies.
            If Me.GetGUIDValue("apkf_ID") <> value Then
                Me.SetGUIDValue("apkf_ID", value)
                ' The value is written before the notification, so a handler that reads apkf_ID
                ' sees the new value. Every setter in this class keeps this order.
                Me.NotifyPropertyChanged("apkf_ID")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Kenteken() As String
        Get
            Return Me.GetStringValue("apkf_Kenteken")
        End Get
        Set(value As String)
            ' VB's string <> treats Nothing and "" as equal, so assigning one while the other
            ' is stored neither writes nor notifies. The same holds for every string setter in
            ' this class.
            If Me.GetStringValue("apkf_Kenteken") <> value Then
                ' Example: the stored value is "AB-12-CD" and "ab-12-cd" is assigned. The <> test
                ' is case-sensitive by default, so the value is written and a change is raised.
                Me.SetStringValue("apkf_Kenteken", value)
                Me.NotifyPropertyChanged("apkf_Kenteken")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Automerk() As String
        Get
            Return Me.GetStringValue("apkf_Automerk")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Automerk") <> value Then
                Me.SetStringValue("apkf_Automerk", value)
                Me.NotifyPropertyChanged("apkf_Automerk")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Autotype() As String
        Get
            Return Me.GetStringValue("apkf_Autotype")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Autotype") <> value Then
                Me.SetStringValue("apkf_Autotype", value)
                Me.NotifyPropertyChanged("apkf_Autotype")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Chassisnr() As String
        Get
            Return Me.GetStringValue("apkf_Chassisnr")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Chassisnr") <> value Then
                Me.SetStringValue("apkf_Chassisnr", value)
                Me.NotifyPropertyChanged("apkf_Chassisnr")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Meldkode() As String
        Get
            Return Me.GetStringValue("apkf_Meldkode")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Meldkode") <> value Then
                Me.SetStringValue("apkf_Meldkode", value)
                Me.NotifyPropertyChanged("apkf_Meldkode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as Int32, unlike the many Int16 columns further down. Values above 32767 fit here but
    ''' would not fit those.
    ''' </summary>
    Public Overloads Property apkf_Kilometerstand() As Int32
        Get
            Return Me.GetIntegerValue("apkf_Kilometerstand")
        End Get
        Set(value As Int32)
            ' Numeric setters follow the same rule: only a changed value is written and
            ' notified.
            If Me.GetIntegerValue("apkf_Kilometerstand") <> value Then
                Me.SetIntegerValue("apkf_Kilometerstand", value)
                Me.NotifyPropertyChanged("apkf_Kilometerstand")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also Int32. Assigning the value already stored, for example 0 onto 0, leaves the row
    ''' untouched and raises no event.
    ''' </summary>
    Public Overloads Property apkf_eigenaar() As Int32
        Get
            Return Me.GetIntegerValue("apkf_eigenaar")
        End Get
        Set(value As Int32)
            If Me.GetIntegerValue("apkf_eigenaar") <> value Then
                Me.SetIntegerValue("apkf_eigenaar", value)
                Me.NotifyPropertyChanged("apkf_eigenaar")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Naam() As String
        Get
            Return Me.GetStringValue("apkf_Naam")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Naam") <> value Then
                Me.SetStringValue("apkf_Naam", value)
                Me.NotifyPropertyChanged("apkf_Naam")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Date and time are kept as text. Nothing in this class parses or validates them.
    ''' </summary>
    Public Overloads Property apkf_Afmelddatum() As String
        Get
            Return Me.GetStringValue("apkf_Afmelddatum")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Afmelddatum") <> value Then
                Me.SetStringValue("apkf_Afmelddatum", value)
                Me.NotifyPropertyChanged("apkf_Afmelddatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like apkf_Afmelddatum this is text, and the setter compares strings. Example: the stored
    ''' value is "9:00" and "09:00" is assigned; they differ as text, so the value is written and a
    ''' change is raised.
    ''' </summary>
    Public Overloads Property apkf_Afmeldtijd() As String
        Get
            Return Me.GetStringValue("apkf_Afmeldtijd")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Afmeldtijd") <> value Then
                Me.SetStringValue("apkf_Afmeldtijd", value)
                Me.NotifyPropertyChanged("apkf_Afmeldtijd")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as text too, so any check or ordering on this value must convert it outside this class.
    ''' </summary>
    Public Overloads Property apkf_Vervaldatum() As String
        Get
            Return Me.GetStringValue("apkf_Vervaldatum")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Vervaldatum") <> value Then
                Me.SetStringValue("apkf_Vervaldatum", value)
                Me.NotifyPropertyChanged("apkf_Vervaldatum")
            End If
        End Set
    End Property

    Public Overloads Property apkf_WachtenTot() As String
        Get
            Return Me.GetStringValue("apkf_WachtenTot")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_WachtenTot") <> value Then
                Me.SetStringValue("apkf_WachtenTot", value)
                Me.NotifyPropertyChanged("apkf_WachtenTot")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An Int16 column. Assigning a number outside -32768 to 32767 from a wider integer type fails
    ''' at the narrowing conversion, before this setter runs.
    ''' </summary>
    Public Overloads Property apkf_WelSteekproef() As Int16
        Get
            Return Me.GetShortValue("apkf_WelSteekproef")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_WelSteekproef") <> value Then
                Me.SetShortValue("apkf_WelSteekproef", value)
                Me.NotifyPropertyChanged("apkf_WelSteekproef")
            End If
        End Set
    End Property

    Public Overloads Property apkf_GeenSteekproef() As Int16
        Get
            Return Me.GetShortValue("apkf_GeenSteekproef")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_GeenSteekproef") <> value Then
                Me.SetShortValue("apkf_GeenSteekproef", value)
                Me.NotifyPropertyChanged("apkf_GeenSteekproef")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Transaktiekode() As String
        Get
            Return Me.GetStringValue("apkf_Transaktiekode")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Transaktiekode") <> value Then
                Me.SetStringValue("apkf_Transaktiekode", value)
                Me.NotifyPropertyChanged("apkf_Transaktiekode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Int16. This class gives no meaning to particular values and accepts any
    ''' value in range.
    ''' </summary>
    Public Overloads Property apkf_AfmeldStatus() As Int16
        Get
            Return Me.GetShortValue("apkf_AfmeldStatus")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AfmeldStatus") <> value Then
                Me.SetShortValue("apkf_AfmeldStatus", value)
                Me.NotifyPropertyChanged("apkf_AfmeldStatus")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Keurmeesternr() As Int16
        Get
            Return Me.GetShortValue("apkf_Keurmeesternr")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_Keurmeesternr") <> value Then
                Me.SetShortValue("apkf_Keurmeesternr", value)
                Me.NotifyPropertyChanged("apkf_Keurmeesternr")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Pasnr() As String
        Get
            Return Me.GetStringValue("apkf_Pasnr")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Pasnr") <> value Then
                Me.SetStringValue("apkf_Pasnr", value)
                Me.NotifyPropertyChanged("apkf_Pasnr")
            End If
        End Set
    End Property

    Public Overloads Property apkf_KeurmeesterNaam() As String
        Get
            Return Me.GetStringValue("apkf_KeurmeesterNaam")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_KeurmeesterNaam") <> value Then
                Me.SetStringValue("apkf_KeurmeesterNaam", value)
                Me.NotifyPropertyChanged("apkf_KeurmeesterNaam")
            End If
        End Set
    End Property

    Public Overloads Property apkf_KInr() As String
        Get
            Return Me.GetStringValue("apkf_KInr")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_KInr") <> value Then
                Me.SetStringValue("apkf_KInr", value)
                Me.NotifyPropertyChanged("apkf_KInr")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Formuliernr() As String
        Get
            Return Me.GetStringValue("apkf_Formuliernr")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Formuliernr") <> value Then
                Me.SetStringValue("apkf_Formuliernr", value)
                Me.NotifyPropertyChanged("apkf_Formuliernr")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Goedgekeurd() As Int16
        Get
            Return Me.GetShortValue("apkf_Goedgekeurd")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_Goedgekeurd") <> value Then
                Me.SetShortValue("apkf_Goedgekeurd", value)
                Me.NotifyPropertyChanged("apkf_Goedgekeurd")
            End If
        End Set
    End Property

    Public Overloads Property apkf_GoedgekeurdNaRep() As Int16
        Get
            Return Me.GetShortValue("apkf_GoedgekeurdNaRep")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_GoedgekeurdNaRep") <> value Then
                Me.SetShortValue("apkf_GoedgekeurdNaRep", value)
                Me.NotifyPropertyChanged("apkf_GoedgekeurdNaRep")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Afgekeurd() As Int16
        Get
            Return Me.GetShortValue("apkf_Afgekeurd")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_Afgekeurd") <> value Then
                Me.SetShortValue("apkf_Afgekeurd", value)
                Me.NotifyPropertyChanged("apkf_Afgekeurd")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The columns apkf_AC1 to apkf_AC5 are Int16, and apkf_OmsAC1 to apkf_OmsAC5 are strings with
    ''' matching suffixes. The class keeps no link between the two halves of a pair, so setting one
    ''' never changes the other.
    ''' </summary>
    Public Overloads Property apkf_AC1() As Int16
        Get
            Return Me.GetShortValue("apkf_AC1")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AC1") <> value Then
                Me.SetShortValue("apkf_AC1", value)
                Me.NotifyPropertyChanged("apkf_AC1")
            End If
        End Set
    End Property

    Public Overloads Property apkf_AC2() As Int16
        Get
            Return Me.GetShortValue("apkf_AC2")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AC2") <> value Then
                Me.SetShortValue("apkf_AC2", value)
                Me.NotifyPropertyChanged("apkf_AC2")
            End If
        End Set
    End Property

    Public Overloads Property apkf_AC3() As Int16
        Get
            Return Me.GetShortValue("apkf_AC3")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AC3") <> value Then
                Me.SetShortValue("apkf_AC3", value)
                Me.NotifyPropertyChanged("apkf_AC3")
            End If
        End Set
    End Property

    Public Overloads Property apkf_AC4() As Int16
        Get
            Return Me.GetShortValue("apkf_AC4")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AC4") <> value Then
                Me.SetShortValue("apkf_AC4", value)
                Me.NotifyPropertyChanged("apkf_AC4")
            End If
        End Set
    End Property

    Public Overloads Property apkf_AC5() As Int16
        Get
            Return Me.GetShortValue("apkf_AC5")
        End Get
        Set(value As Int16)
            If Me.GetShortValue("apkf_AC5") <> value Then
                Me.SetShortValue("apkf_AC5", value)
                Me.NotifyPropertyChanged("apkf_AC5")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changing this text raises a change for apkf_OmsAC1 only, not for apkf_AC1.
    ''' </summary>
    Public Overloads Property apkf_OmsAC1() As String
        Get
            Return Me.GetStringValue("apkf_OmsAC1")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_OmsAC1") <> value Then
                Me.SetStringValue("apkf_OmsAC1", value)
                Me.NotifyPropertyChanged("apkf_OmsAC1")
            End If
        End Set
    End Property

    Public Overloads Property apkf_OmsAC2() As String
        Get
            Return Me.GetStringValue("apkf_OmsAC2")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_OmsAC2") <> value Then
                Me.SetStringValue("apkf_OmsAC2", value)
                Me.NotifyPropertyChanged("apkf_OmsAC2")
            End If
        End Set
    End Property

    Public Overloads Property apkf_OmsAC3() As String
        Get
            Return Me.GetStringValue("apkf_OmsAC3")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_OmsAC3") <> value Then
                Me.SetStringValue("apkf_OmsAC3", value)
                Me.NotifyPropertyChanged("apkf_OmsAC3")
            End If
        End Set
    End Property

    Public Overloads Property apkf_OmsAC4() As String
        Get
            Return Me.GetStringValue("apkf_OmsAC4")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_OmsAC4") <> value Then
                Me.SetStringValue("apkf_OmsAC4", value)
                Me.NotifyPropertyChanged("apkf_OmsAC4")
            End If
        End Set
    End Property

    Public Overloads Property apkf_OmsAC5() As String
        Get
            Return Me.GetStringValue("apkf_OmsAC5")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_OmsAC5") <> value Then
                Me.SetStringValue("apkf_OmsAC5", value)
                Me.NotifyPropertyChanged("apkf_OmsAC5")
            End If
        End Set
    End Property

    ''' <summary>
    ''' apkf_Repkode1 to apkf_Repkode12 are twelve separate string columns, each with its own
    ''' property. No indexer or collection gathers them, so code that walks them must name each one.
    ''' </summary>
    Public Overloads Property apkf_Repkode1() As String
        Get
            Return Me.GetStringValue("apkf_Repkode1")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode1") <> value Then
                Me.SetStringValue("apkf_Repkode1", value)
                Me.NotifyPropertyChanged("apkf_Repkode1")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode2() As String
        Get
            Return Me.GetStringValue("apkf_Repkode2")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode2") <> value Then
                Me.SetStringValue("apkf_Repkode2", value)
                Me.NotifyPropertyChanged("apkf_Repkode2")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode3() As String
        Get
            Return Me.GetStringValue("apkf_Repkode3")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode3") <> value Then
                Me.SetStringValue("apkf_Repkode3", value)
                Me.NotifyPropertyChanged("apkf_Repkode3")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode4() As String
        Get
            Return Me.GetStringValue("apkf_Repkode4")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode4") <> value Then
                Me.SetStringValue("apkf_Repkode4", value)
                Me.NotifyPropertyChanged("apkf_Repkode4")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode5() As String
        Get
            Return Me.GetStringValue("apkf_Repkode5")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode5") <> value Then
                Me.SetStringValue("apkf_Repkode5", value)
                Me.NotifyPropertyChanged("apkf_Repkode5")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode6() As String
        Get
            Return Me.GetStringValue("apkf_Repkode6")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode6") <> value Then
                Me.SetStringValue("apkf_Repkode6", value)
                Me.NotifyPropertyChanged("apkf_Repkode6")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode7() As String
        Get
            Return Me.GetStringValue("apkf_Repkode7")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode7") <> value Then
                Me.SetStringValue("apkf_Repkode7", value)
                Me.NotifyPropertyChanged("apkf_Repkode7")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode8() As String
        Get
            Return Me.GetStringValue("apkf_Repkode8")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode8") <> value Then
                Me.SetStringValue("apkf_Repkode8", value)
                Me.NotifyPropertyChanged("apkf_Repkode8")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode9() As String
        Get
            Return Me.GetStringValue("apkf_Repkode9")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode9") <> value Then
                Me.SetStringValue("apkf_Repkode9", value)
                Me.NotifyPropertyChanged("apkf_Repkode9")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The property name, the column name and the notified name are the same literal in each
    ''' accessor, so renaming a column means changing all three strings.
    ''' </summary>
    Public Overloads Property apkf_Repkode10() As String
        Get
            Return Me.GetStringValue("apkf_Repkode10")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode10") <> value Then
                Me.SetStringValue("apkf_Repkode10", value)
                Me.NotifyPropertyChanged("apkf_Repkode10")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode11() As String
        Get
            Return Me.GetStringValue("apkf_Repkode11")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode11") <> value Then
                Me.SetStringValue("apkf_Repkode11", value)
                Me.NotifyPropertyChanged("apkf_Repkode11")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Repkode12() As String
        Get
            Return Me.GetStringValue("apkf_Repkode12")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Repkode12") <> value Then
                Me.SetStringValue("apkf_Repkode12", value)
                Me.NotifyPropertyChanged("apkf_Repkode12")
            End If
        End Set
    End Property

    Public Overloads Property apkf_Referentie() As String
        Get
            Return Me.GetStringValue("apkf_Referentie")
        End Get
        Set(value As String)
            If Me.GetStringValue("apkf_Referentie") <> value Then
                Me.SetStringValue("apkf_Referentie", value)
                Me.NotifyPropertyChanged("apkf_Referentie")
            End If
        End Set
    End Property

    Public Overloads Property apkf_PDF() As Byte()
        Get
            ' The whole byte array is read and written as one value. Nothing here streams, checks
            ' or limits its size or content.
            Return Me.GetByteArrayValue("apkf_PDF")
        End Get
        Set(value As Byte())
            ' There is no equality check, so every assignment writes and raises a change, even
            ' when the bytes are the same.
            Me.SetByteArrayValue("apkf_PDF", value)
            ' An assignment of Nothing also goes through the write and the notification. What
            ' Nothing is stored as is left to SetByteArrayValue.
            Me.NotifyPropertyChanged("apkf_PDF")
        End Set
    End Property

    Public Overloads Property TmsUpdate() As DateTime
        Get
            ' The setters below compare DateTime values by their ticks. A new value that differs
            ' only by milliseconds still counts as a change and is written.
            Return Me.GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            ' TmsUpdate and TmsCreate are plain columns here. Nothing in this class sets them
            ' on save.
            If Me.GetDateTimeValue("TmsUpdate") <> value Then
                Me.SetDateTimeValue("TmsUpdate", value)
                Me.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like TmsUpdate, this is set only by an explicit assignment or by whatever the row held when
    ''' it was loaded or defaulted.
    ''' </summary>
    Public Overloads Property TmsCreate() As DateTime
        Get
            Return Me.GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            If Me.GetDateTimeValue("TmsCreate") <> value Then
                Me.SetDateTimeValue("TmsCreate", value)
                Me.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Overloads Property Uid() As Int16
        Get
            Return Me.GetShortValue("Uid")
        End Get
        Set(value As Int16)
            ' Same write-then-notify rule as the other Int16 columns. An unchanged value raises
            ' nothing.
            If Me.GetShortValue("Uid") <> value Then
                Me.SetShortValue("Uid", value)
                Me.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    '''<summary>
    '''Nieuwe instantie aanmaken
    '''</summary>
    Public Sub New()
        MyBase.New()
        ' With the dataset link cleared, UpdateActiveRecord returns False for this row unless
        ' ActiveDataSet is set afterwards, as GetCreateActiveRecord does.
        ActiveDataSet = Nothing
    End Sub

    '''<summary>
    '''Nieuwe instantie aanmaken met DataRow
    '''</summary>
    Public Sub New(ByVal dr As System.Data.DataRow)
        ' Every factory method in this class builds its row through this constructor, and
        ' UpdateActiveRecord works on the DataRow it wraps as LinkedDataRow.
        MyBase.New(dr)
        ' Because the link is cleared here, each factory that wants a savable row must set
        ' ActiveDataSet after construction. GetCreateActiveRecord does this right after each New.
        ActiveDataSet = Nothing
    End Sub
End Class
