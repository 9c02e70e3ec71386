' Maps one row of the GipAanpasHeader table onto typed properties and offers shared helpers to
' create, load and delete a header identified by gipAanpasNr and filiaalNr. NewGipCorrectie builds
' an in-memory dataset holding one new header row, numbered through EwVolgnummer and dated today.
' That row is only added to the in-memory table, not inserted here. GetGipCorrectie and
' DeleteGipCorrectie run parameterized SQL against the given connection string. Detail rows for
' the same pair are loaded and deleted through DboGipAanpasDetailRow's own helpers. Setters write
' and notify only when the value differs or OverwriteMode is set.
Imports Prinevia.Common.Data
Imports Prinevia.QuickORM


Namespace Data
''' <summary>
''' Row class for data-store: "GipAanpasHeader"
''' </summary>
<Serializable>
Public Class DboGipAanpasHeaderRow
    Inherits ExtDataRowMapper(Of DboGipAanpasHeaderRow)

    ''' <summary>
    ''' Returns the Type object of this class without touching any row or data.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboGipAanpasHeaderRow)
    End Function

    Public Shared Function NewGipCorrectie(ConnectionString As String, filiaalNr As Integer) As ExtDataSet
        ' TOP(0) returns no rows but still carries the table's column layout, so table.NewRow()
        ' gets every column of GipAanpasHeader.
        Dim ds As ExtDataSet = New ExtSqlCommand("SELECT TOP(0) * FROM GipAanpasHeader", False, ConnectionString).GetExtDataSet()
        Dim table As DataTable = ds.FirstTable
        Dim row As New DboGipAanpasHeaderRow(table.NewRow())
        ' Values go through the property setters, so each is compared and notified as usual.
        ' Now.Date drops the time, e.g. 14:35 becomes 00:00 of the same day. CShort throws
        ' OverflowException for a filiaalNr outside the Short range, e.g. 40000.
        row.gaph_GipAanpasnr = EwVolgnummer.GetVolgnummer(ConnectionString, "GipAanpasnr")
        row.gaph_Boekingsdatum = Now.Date
        row.gaph_Omschrijving = ""
        row.gaph_Filiaalnr = CShort(filiaalNr)
        ' Adding the linked DataRow makes the returned dataset hold exactly this one new row in
        ' its first table.
        table.Rows.Add(row.LinkedDataRow)
        Return ds
    End Function

    Public Shared Function GetGipCorrectie(ConnectionString As String, gipAanpasNr As Integer, filiaalNr As Integer) As ExtDataSet
        Dim sqlCommand As New ExtSqlCommand(
            "SELECT * FROM GipAanpasHeader WHERE gaph_GipAanpasnr = @gipaanpasnr AND gaph_Filiaalnr = @filiaalnr",
            False, ConnectionString)
        sqlCommand.AddSqlParameter("@gipaanpasnr", gipAanpasNr)
        sqlCommand.AddSqlParameter("@filiaalnr", filiaalNr)

        Dim ds As ExtDataSet = sqlCommand.GetExtDataSet()
        ' Returns Nothing instead of an empty dataset when no header matches, so callers must
        ' check for Nothing before using the result.
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds
        End If
        Return Nothing
    End Function

    Public Shared Sub DeleteGipCorrectie(ConnectionString As String, gipAanpasNr As Integer, filiaalNr As Integer)

        Dim cmd As New ExtSqlCommand(
            "DELETE FROM GipAanpasHeader WHERE (gaph_GipAanpasnr = @gipaanpasnr) AND (gaph_Filiaalnr = @filiaalnr)",
            False, ConnectionString)

        cmd.AddSqlParameter("@gipaanpasnr", gipAanpasNr)
        cmd.AddSqlParameter("@filiaalnr", filiaalNr)

        ' Only the header is deleted; detail rows for the same pair need
        ' DboGipAanpasDetailRow.DeleteGipCorrectieRegels.
        cmd.ExecuteNonQuery()
    End Sub

    Public Property gaph_Filiaalnr As Short
        Get
            Return GetShortValue("gaph_Filiaalnr")
        End Get
        Set(value As Short)
            If Not (GetShortValue("gaph_Filiaalnr") = value) Or OverwriteMode Then
                SetShortValue("gaph_Filiaalnr", value)
                NotifyPropertyChanged("gaph_Filiaalnr")
            End If
        End Set
    End Property

    Public Property gaph_GipAanpasnr As Integer
        Get
            Return GetIntegerValue("gaph_GipAanpasnr")
        End Get
        Set(value As Integer)
            If Not (GetIntegerValue("gaph_GipAanpasnr") = value) Or OverwriteMode Then
                SetIntegerValue("gaph_GipAanpasnr", value)
                NotifyPropertyChanged("gaph_GipAanpasnr")
            End If
        End Set
    End Property

    Public Property gaph_Boekingsdatum As DateTime
        Get
            Return GetDateTimeValue("gaph_Boekingsdatum")
        End Get
        Set(value As DateTime)
            ' DateTime comparison ignores Kind, so a booking date that differs only in Kind is not
            ' written.
            If GetDateTimeValue("gaph_Boekingsdatum") <> value Or OverwriteMode Then
                SetDateTimeValue("gaph_Boekingsdatum", value)
                NotifyPropertyChanged("gaph_Boekingsdatum")
            End If
        End Set
    End Property

    Public Property gaph_Omschrijving As String
        Get
            Return GetStringValue("gaph_Omschrijving")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("gaph_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("gaph_Omschrijving", value)
                NotifyPropertyChanged("gaph_Omschrijving")
            End If
        End Set
    End Property

    Public Property TmsUpdate As DateTime
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("TmsUpdate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property Uid As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(value As Short)
            If Not (GetShortValue("Uid") = value) Or OverwriteMode Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
End Namespace
