' Maps rows of the VoorCorDetail table onto typed properties and supplies two shared operations
' keyed on a correction number together with a filiaal number. One loads the matching lines as an
' ExtDataSet and the other deletes them. Unlike the TileMenu mapper, each setter also honours the
' base class's OverwriteMode flag, which forces the write and the change notification even when
' the new value equals the current one.
Imports Prinevia.QuickORM
Imports Prinevia.Common

<Serializable()> _
Public Class DboVoorCorDetailRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboVoorCorDetailRow)


    ''' <summary>
    ''' Filters on both vcd_Correctienr and vcd_Filiaalnr, so a correction number matches only
    ''' within the given filiaal. The lines come back as an ExtDataSet rather than as wrapper
    ''' objects.
    ''' </summary>
    Public Shared Function GetVoorraadCorrectieRegelsDS(ByVal connectionstring As String, ByVal correctienr As Integer, ByVal filiaalnr As Integer) As Prinevia.QuickORM.ExtDataSet
        Dim cmd As New QuickORM.ExtSqlCommand("SELECT * FROM VoorCorDetail WHERE vcd_Correctienr = @correctienr AND vcd_Filiaalnr = @filiaalnr", False, connectionstring)
        cmd.AddSqlParameter("@correctienr", correctienr)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)

        Return cmd.GetExtDataSet()
    End Function

    ''' <summary>
    ''' Removes every line of the given correction within that filiaal in one statement; when none
    ''' match, zero rows are affected.
    ''' </summary>
    Public Shared Sub DeleteVoorraadCorrectieRegels(ByVal connectionstring As String, ByVal correctienr As Integer, ByVal filiaalnr As Integer)
        Dim cmd As New QuickORM.ExtSqlCommand("DELETE FROM VoorCorDetail WHERE (vcd_Correctienr = @correctienr) AND (vcd_Filiaalnr = @filiaalnr)", False, connectionstring)
        cmd.AddSqlParameter("@correctienr", correctienr)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)

        cmd.ExecuteNonQuery()

    End Sub


    ''' <summary>
    ''' Stored as a Short, so it holds -32768 to 32767, while the shared functions bind filiaal
    ''' numbers as Integer. The condition uses Or, not OrElse, so the comparison runs even in
    ''' overwrite mode, and with OverwriteMode set the value is written and the notification raised
    ''' even when it is unchanged.
    ''' </summary>
    Public Property vcd_Filiaalnr() As Short
        Get
            Return GetShortValue("vcd_Filiaalnr")
        End Get
        Set(ByVal value As Short)
            If (GetShortValue("vcd_Filiaalnr") <> value) Or OverwriteMode Then
                SetShortValue("vcd_Filiaalnr", value)
                NotifyPropertyChanged("vcd_Filiaalnr")
            End If
        End Set
    End Property

    Public Property vcd_Correctienr() As Integer
        Get
            Return GetIntegerValue("vcd_Correctienr")
        End Get
        Set(ByVal value As Integer)
            If (GetIntegerValue("vcd_Correctienr") <> value) Or OverwriteMode Then
                SetIntegerValue("vcd_Correctienr", value)
                NotifyPropertyChanged("vcd_Correctienr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Line numbers are also Short, which caps them at 32767.
    ''' </summary>
    Public Property vcd_Regelnr() As Short
        Get
            Return GetShortValue("vcd_Regelnr")
        End Get
        Set(ByVal value As Short)
            If (GetShortValue("vcd_Regelnr") <> value) Or OverwriteMode Then
                SetShortValue("vcd_Regelnr", value)
                NotifyPropertyChanged("vcd_Regelnr")
            End If
        End Set
    End Property

    Public Property vcd_InternArtikelnr() As Integer
        Get
            Return GetIntegerValue("vcd_InternArtikelnr")
        End Get
        Set(ByVal value As Integer)
            If (GetIntegerValue("vcd_InternArtikelnr") <> value) Or OverwriteMode Then
                SetIntegerValue("vcd_InternArtikelnr", value)
                NotifyPropertyChanged("vcd_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property vcd_Artikelnr() As String
        Get
            Return GetStringValue("vcd_Artikelnr")
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and case-sensitively, so changing only
            ' the letter case counts as a change and is written.
            If Not String.Equals(GetStringValue("vcd_Artikelnr"), value) Or OverwriteMode Then
                SetStringValue("vcd_Artikelnr", value)
                NotifyPropertyChanged("vcd_Artikelnr")
            End If
        End Set
    End Property

    Public Property vcd_Omschrijving() As String
        Get
            Return GetStringValue("vcd_Omschrijving")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("vcd_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("vcd_Omschrijving", value)
                NotifyPropertyChanged("vcd_Omschrijving")
            End If
        End Set
    End Property

    Public Property vcd_ArtikelGroepOmschrijving() As String
        Get
            Return GetStringValue("vcd_ArtikelGroepOmschrijving")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("vcd_ArtikelGroepOmschrijving"), value) Or OverwriteMode Then
                SetStringValue("vcd_ArtikelGroepOmschrijving", value)
                NotifyPropertyChanged("vcd_ArtikelGroepOmschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal amounts are compared by value, so 1.50 and 1.5 count as equal, and assigning the
    ''' same amount with a different scale does not write unless OverwriteMode is set.
    ''' </summary>
    Public Property vcd_Gip() As Decimal
        Get
            Return GetDecimalValue("vcd_Gip")
        End Get
        Set(ByVal value As Decimal)
            If (GetDecimalValue("vcd_Gip") <> value) Or OverwriteMode Then
                SetDecimalValue("vcd_Gip", value)
                NotifyPropertyChanged("vcd_Gip")
            End If
        End Set
    End Property

    Public Property vcd_Aantal() As Decimal
        Get
            Return GetDecimalValue("vcd_Aantal")
        End Get
        Set(ByVal value As Decimal)
            If (GetDecimalValue("vcd_Aantal") <> value) Or OverwriteMode Then
                SetDecimalValue("vcd_Aantal", value)
                NotifyPropertyChanged("vcd_Aantal")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No code here keeps vcd_BedragTotaal in step with vcd_Gip and vcd_Aantal; each is set on its
    ''' own.
    ''' </summary>
    Public Property vcd_BedragTotaal() As Decimal
        Get
            Return GetDecimalValue("vcd_BedragTotaal")
        End Get
        Set(ByVal value As Decimal)
            If (GetDecimalValue("vcd_BedragTotaal") <> value) Or OverwriteMode Then
                SetDecimalValue("vcd_BedragTotaal", value)
                NotifyPropertyChanged("vcd_BedragTotaal")
            End If
        End Set
    End Property

    Public Property vcd_Regelsoort() As String
        Get
            Return GetStringValue("vcd_Regelsoort")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("vcd_Regelsoort"), value) Or OverwriteMode Then
                SetStringValue("vcd_Regelsoort", value)
                NotifyPropertyChanged("vcd_Regelsoort")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Date comparison includes the time down to ticks, so a timestamp that differs by a
    ''' fraction of a second counts as a change.
    ''' </summary>
    Public Property TmsUpdate() As Date
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(ByVal value As Date)
            If (GetDateTimeValue("TmsUpdate") <> value) Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate() As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As Date)
            If (GetDateTimeValue("TmsCreate") <> value) Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property Uid() As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(ByVal value As Short)
            If (GetShortValue("Uid") <> value) Or OverwriteMode Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates a mapper with no DataRow behind it.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Passes an existing VoorCorDetail row to the base mapper, whose value accessors the
    ''' properties use.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
