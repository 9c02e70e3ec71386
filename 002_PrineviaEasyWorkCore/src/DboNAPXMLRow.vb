''' <summary>
''' Maps a row of the NAPXML table to typed properties and records one odometer reading per
''' shortened registration per day. AddNAPXMLTellerstand normalises the registration and date and
''' looks up any matching row inside a transaction. It then either overwrites that row's reading or
''' fills a new row through the same setters, saves the changes and commits. Each property reads or
''' writes one column through the inherited typed accessors. A setter writes and raises a change
''' notification only when the value differs or OverwriteMode is on.
''' </summary>
<System.Serializable()> _
Public Class DboNAPXMLRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboNAPXMLRow)

    Public Shared Sub AddNAPXMLTellerstand(ByVal connectionstring As String, ByVal kentekenverkort As String, ByVal tellerstand As Integer, ByVal datum As Date)
        ' Removing dashes makes formatted and bare registrations match the same row, so "AB-12-CD"
        ' becomes "AB12CD" and passes the length check below.
        kentekenverkort = kentekenverkort.Replace("-", "")
        ' Dropping the time part makes every reading on one calendar day target the same row.
        datum = datum.Date
        ' Any other length or a reading of zero or less is ignored without an error and without
        ' touching the database.
        If kentekenverkort.Length = 6 AndAlso tellerstand > 0 Then
            Using extsqlconnection As New Prinevia.QuickORM.ExtSqlConnection(connectionstring)
                extsqlconnection.BeginTransaction()
                ' With top(1), at most one existing row for the registration and date is changed.
                Dim cmd As New Prinevia.QuickORM.ExtSqlCommand(extsqlconnection, "Select top(1) * FROM NAPXML WHERE nap_Kentekenverkort = @kenteken AND nap_Datum = @datum")
                cmd.AddSqlParameter("@kenteken", kentekenverkort)
                cmd.AddSqlParameter("@datum", datum)
                Dim eds As Prinevia.QuickORM.ExtDataSet = cmd.GetExtDataSet
                ' For an existing row only the reading is replaced, and its stored flags stay as
                ' they are.
                If eds.FirstRow IsNot Nothing Then
                    Dim drw As New DboNAPXMLRow(eds.FirstRow)
                    drw.nap_Kilometerstand = tellerstand
                Else
                    ' NewRow only creates a row with the table's columns, so the row must be added
                    ' to Rows below for Update to insert it.
                    Dim drw As New DboNAPXMLRow(eds.Tables(0).NewRow())
                    drw.nap_Kentekenverkort = kentekenverkort
                    drw.nap_Datum = datum
                    drw.nap_Kilometerstand = tellerstand
                    drw.nap_TellerVervangen = False
                    drw.nap_EigenStand = True
                    eds.Tables(0).Rows.Add(drw.LinkedDataRow)
                End If
                ' Update sends either the change or the insert, and the commit runs only if Update
                ' returns without throwing.
                eds.Update()
                extsqlconnection.CommitTransaction()
            End Using
        End If
    End Sub


    '#DATAROWMAPPER_AREA
#Region "DATAROW Mapper code NAPXML V3"

    Public Property nap_Kentekenverkort As String
        Get
            Return Me.GetStringValue("nap_Kentekenverkort")
        End Get
        Set(value As String)
            ' Because Or evaluates both sides, OverwriteMode forces the write and the notification
            ' even when the value is unchanged.
            If Not String.Equals(Me.GetStringValue("nap_Kentekenverkort"), value) Or Me.OverwriteMode Then
                Me.SetStringValue("nap_Kentekenverkort", value)
                Me.NotifyPropertyChanged("nap_Kentekenverkort")
            End If
        End Set
    End Property
    Public Property nap_Datum As Date
        Get
            Return Me.GetDateTimeValue("nap_Datum")
        End Get
        Set(value As Date)
            ' Date.Compare includes the time of day, so two values on the same date with different
            ' times count as a change.
            If Date.Compare(Me.GetDateTimeValue("nap_Datum"), value) <> 0 Or Me.OverwriteMode Then
                Me.SetDateTimeValue("nap_Datum", value)
                Me.NotifyPropertyChanged("nap_Datum")
            End If
        End Set
    End Property
    Public Property nap_Kilometerstand As Integer
        Get
            Return Me.GetIntegerValue("nap_Kilometerstand")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("nap_Kilometerstand") <> value Or Me.OverwriteMode Then
                Me.SetIntegerValue("nap_Kilometerstand", value)
                Me.NotifyPropertyChanged("nap_Kilometerstand")
            End If
        End Set
    End Property
    Public Property nap_TellerVervangen As Boolean
        Get
            Return Me.GetBooleanValue("nap_TellerVervangen")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("nap_TellerVervangen") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("nap_TellerVervangen", value)
                Me.NotifyPropertyChanged("nap_TellerVervangen")
            End If
        End Set
    End Property
    Public Property nap_EigenStand As Boolean
        Get
            Return Me.GetBooleanValue("nap_EigenStand")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("nap_EigenStand") <> value Or Me.OverwriteMode Then
                Me.SetBooleanValue("nap_EigenStand", value)
                Me.NotifyPropertyChanged("nap_EigenStand")
            End If
        End Set
    End Property
#End Region

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow whose columns the properties read and write directly.
    ''' </summary>
    Sub New(ByVal dr As System.Data.DataRow)
        MyBase.New(dr)
    End Sub

End Class
