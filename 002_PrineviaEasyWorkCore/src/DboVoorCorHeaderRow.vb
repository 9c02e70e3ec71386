' Maps one row of the VoorCorHeader table onto typed properties and adds shared helpers that read,
' create and delete correction headers through parameterized ExtSqlCommand queries. Each property
' reads and writes a named column of the linked DataRow, and raises a change notification only
' when the value differs or OverwriteMode is on. NewVoorraadCorrectie builds an unsaved header
' inside a schema-only dataset, so the caller must store that dataset for the row to reach the
' database. Instance members get their connection string from the constructor or, when it is
' empty, by raising GetConnectionString.
Imports Prinevia.QuickORM

<Serializable()> Public Class DboVoorCorHeaderRow
    Inherits ExtDataRowMapper(Of DboVoorCorHeaderRow)

    ''' <summary>
    ''' Raised by the ConnectionString getter while the stored value is empty; a handler supplies
    ''' the string by assigning the ByRef argument.
    ''' </summary>
    Public Event GetConnectionString(ByRef connection As String)
    Private m_DS As ExtDataSet
    ''' <summary>
    ''' Row whose correction number selects the detail lines in VoorraadCorrectieRegelsDS; while it
    ''' is Nothing that property returns Nothing.
    ''' </summary>
    Private m_ActiveRow As DboVoorCorHeaderRow = Nothing

    Private m_ConnectionString As String = ""

#Region "Propertys"

    Public Shared Function EmptyType() As Type
        Return GetType(DboVoorCorHeaderRow)
    End Function

    Public Property ConnectionString() As String
        Get
            ' The first read asks handlers for a value and keeps it, so later reads skip the
            ' event; if no handler fills it in, the getter returns the empty string and raises the
            ' event again on the next read.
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
    ''' gets Voorraad Correcties DS
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Shared Function GetVoorraadCorrectiesDS(ByVal connectionstring As String, ByVal correctienr As Integer, ByVal filiaalnr As Integer) As ExtDataSet

        ' Filters on the branch alone, so the dataset holds every header of that branch; an empty
        ' result still returns a dataset with zero rows.
        Dim sql As New ExtSqlCommand("SELECT * FROM VoorCorHeader WHERE vch_Filiaalnr = @filiaalnr", False, connectionstring)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)

        Return sql.GetExtDataSet()
    End Function

    ''' <summary>
    ''' gets data for Voorraad Correctie by correctienr and filinalnr
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Shared Function GetVoorraadCorrectie(ByVal connectionstring As String, ByVal correctienr As Integer, ByVal filiaalnr As Integer) As ExtDataSet

        Dim sql As New ExtSqlCommand("SELECT * FROM VoorCorHeader WHERE vch_Correctienr = @correctienr AND vch_Filiaalnr = @filiaalnr", False, connectionstring)
        sql.AddSqlParameter("@correctienr", correctienr)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)

        Dim objDataset As ExtDataSet = sql.GetExtDataSet()
        ' Tables(0) is read without a check, so the query result must contain at least one table;
        ' zero matching rows gives Nothing instead of an empty dataset.
        If objDataset.Tables(0).Rows.Count > 0 Then
            Return objDataset
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Haalt een lege voorraad correctie op
    ''' </summary>
    ''' <returns>Dataset</returns>
    ''' <remarks></remarks>
    Public Shared Function NewVoorraadCorrectie(ByVal connectionstring As String, ByVal filiaalnr As Integer) As ExtDataSet

        ' TOP(0) returns the table schema with no rows, giving a typed, empty table to which the
        ' new header can be added.
        Dim dsCorrectie As ExtDataSet = (New ExtSqlCommand("SELECT TOP(0) * FROM VoorCorHeader", False, connectionstring)).GetExtDataSet()
        Dim dtCorrectie As DataTable = dsCorrectie.FirstTable
        Dim mappedRegel As New DboVoorCorHeaderRow(dtCorrectie.NewRow())

        ' The correction number comes from EwVolgnummer under the key Voorraadcorrectienr rather
        ' than from the table itself.
        mappedRegel.vch_Correctienr = EwVolgnummer.GetVolgnummer(connectionstring, "Voorraadcorrectienr")
        mappedRegel.vch_Boekingsdatum = Now.Date
        mappedRegel.vch_Kode = 0
        mappedRegel.vch_Omschrijving = ""
        ' CShort raises an OverflowException when filiaalnr lies outside -32768 to 32767; for
        ' example, 40000 fails here before the row is added.
        mappedRegel.vch_Filiaalnr = CShort(filiaalnr)

        ' The row is set up while still detached and added last, so the returned dataset holds one
        ' added row that is not yet stored.
        dtCorrectie.Rows.Add(mappedRegel.LinkedDataRow)

        Return dsCorrectie
    End Function

    ''' <summary>
    ''' Deletes a Voorraad Correctie by correctienr and filinalnr
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub DeleteVoorraadCorrectie(ByVal connectionstring As String, ByVal correctienr As Integer, ByVal filiaalnr As Integer)

        Dim sql As New ExtSqlCommand("DELETE FROM VoorCorHeader WHERE (vch_Correctienr = @correctienr) AND (vch_Filiaalnr = @filiaalnr)", False, connectionstring)
        sql.AddSqlParameter("@correctienr", correctienr)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)

        sql.ExecuteNonQuery()
    End Sub

    Public ReadOnly Property VoorraadCorrectieRegelsDS() As ExtDataSet
        Get
            If m_ActiveRow IsNot Nothing Then
                ' The correction number comes from the active row but the branch number comes from
                ' this instance's own column.
                Dim dS As ExtDataSet = DboVoorCorDetailRow.GetVoorraadCorrectieRegelsDS(Me.ConnectionString, m_ActiveRow.vch_Correctienr, vch_Filiaalnr)
                If dS IsNot Nothing Then
                    Return dS
                End If
            End If
            Return Nothing
        End Get
    End Property

    Public Function StoreVoorraadCorrectieRegelsDS() As Boolean
        Dim result As Boolean = False
        ' Returns True only when there were pending changes and Update completed; a dataset
        ' without changes, or no dataset, gives False.
        If m_DS IsNot Nothing AndAlso m_DS.HasChanges Then
            Try
                m_DS.Update()
                result = True
            Catch ex As Exception
                ' gewoon opvangen, en niets doen (net zoals in oud programma)
            End Try
        End If
        Return result
    End Function
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Supplying the connection string here fills the field, so the ConnectionString getter never
    ''' needs to raise its event.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow, ByVal connectionstring As String)
        MyBase.New(dr)
        m_ConnectionString = connectionstring
    End Sub

#End Region


    Public Property vch_Filiaalnr() As Int16
        Get
            Return GetShortValue("vch_Filiaalnr")
        End Get

        Set(ByVal Value As Int16)
            ' Or evaluates both sides; OverwriteMode forces the write and the notification even
            ' when the value is unchanged, e.g. writing 3 over 3.
            If (GetShortValue("vch_Filiaalnr") <> Value) Or OverwriteMode Then
                SetShortValue("vch_Filiaalnr", Value)
                NotifyPropertyChanged("vch_Filiaalnr")
            End If
        End Set
    End Property


    Public Property vch_Correctienr() As Integer
        Get
            Return GetIntegerValue("vch_Correctienr")
        End Get

        Set(ByVal Value As Integer)
            If (GetIntegerValue("vch_Correctienr") <> Value) Or OverwriteMode Then
                SetIntegerValue("vch_Correctienr", Value)
                NotifyPropertyChanged("vch_Correctienr")
            End If
        End Set
    End Property


    Public Property vch_Boekingsdatum() As Date
        Get
            Return GetDateTimeValue("vch_Boekingsdatum")
        End Get

        Set(ByVal Value As Date)
            If (GetDateTimeValue("vch_Boekingsdatum") <> Value) Or OverwriteMode Then
                SetDateTimeValue("vch_Boekingsdatum", Value)
                NotifyPropertyChanged("vch_Boekingsdatum")
            End If
        End Set
    End Property


    Public Property vch_Omschrijving() As String
        Get
            Return GetStringValue("vch_Omschrijving")
        End Get

        Set(ByVal Value As String)
            ' String.Equals tells Nothing apart from an empty string, so replacing Nothing with ""
            ' counts as a change and notifies.
            If Not String.Equals(GetStringValue("vch_Omschrijving"), Value) Or OverwriteMode Then
                SetStringValue("vch_Omschrijving", Value)
                NotifyPropertyChanged("vch_Omschrijving")
            End If
        End Set
    End Property


    Public Property vch_Kode() As Integer
        Get
            Return GetIntegerValue("vch_Kode")
        End Get

        Set(ByVal Value As Integer)
            If (GetIntegerValue("vch_Kode") <> Value) Or OverwriteMode Then
                SetIntegerValue("vch_Kode", Value)
                NotifyPropertyChanged("vch_Kode")
            End If
        End Set
    End Property


    Public Property TmsUpdate() As Date
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get

        Set(ByVal Value As Date)
            If (GetDateTimeValue("TmsUpdate") <> Value) Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", Value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property


    Public Property TmsCreate() As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get

        Set(ByVal Value As Date)
            If (GetDateTimeValue("TmsCreate") <> Value) Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", Value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property


    Public Property Uid() As Int16
        Get
            Return GetShortValue("Uid")
        End Get

        Set(ByVal Value As Int16)
            If (GetShortValue("Uid") <> Value) Or OverwriteMode Then
                SetShortValue("Uid", Value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        'NOP
    End Sub
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
        'NOP
    End Sub
End Class
