' Maps one row of the ArtikelInkoop table, identified by an internal article number and a supplier
' number, onto typed properties that read and write columns by name through the base mapper.
' GetArtikel runs a parameterized query for one such pair and wraps the first row found, or
' returns Nothing. Each setter compares the incoming value with the stored one and writes and
' raises a change notification only when they differ. There is no OverwriteMode clause, so an
' unchanged value cannot be forced through. The parameterless constructor starts without a
' DataRow, while the DataRow constructor wraps a fetched one.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboArtikelInkoopRow
    Inherits ExtDataRowMapper(Of DboArtikelInkoopRow)

    ''' <summary>
    ''' Returns the mapper's own Type object, for callers that need the row type without having an
    ''' instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboArtikelInkoopRow)
    End Function

    Public Shared Function GetArtikel(connectionString As String,
                                   internartikelnr As Integer,
                                   leveranciernr As Integer) As DboArtikelInkoopRow
        ' Stays Nothing unless the query yields a row, so a missing article and supplier pair
        ' returns Nothing rather than raising.
        Dim dbrv As DboArtikelInkoopRow = Nothing

        ' Both filter values go in as named SQL parameters added right after construction, so they
        ' are in place before GetFirstDataRow runs the command.
        Dim cmd As New ExtSqlCommand("SELECT * FROM ArtikelInkoop WHERE arti_InternArtikelnr = @internartikelnr AND arti_Levnr = @leveranciernr", False, connectionString)
        cmd.AddSqlParameter("internartikelnr", internartikelnr)
        cmd.AddSqlParameter("leveranciernr", leveranciernr)
        ' Only the first row is taken; if more than one row matches the pair, the rest are
        ' ignored.
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If dr IsNot Nothing Then
            dbrv = New DboArtikelInkoopRow(dr)
        End If
        Return dbrv
    End Function

    Public Property arti_InternArtikelnr As Integer
        Get
            Return MyBase.GetIntegerValue("arti_InternArtikelnr")
        End Get
        Set(value As Integer)
            ' Plain inequality, without the OverwriteMode escape, means that assigning the value
            ' already held neither writes nor notifies.
            If MyBase.GetIntegerValue("arti_InternArtikelnr") <> value Then
                MyBase.SetIntegerValue("arti_InternArtikelnr", value)
                MyBase.NotifyPropertyChanged("arti_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property arti_Levnr As Integer
        Get
            Return MyBase.GetIntegerValue("arti_Levnr")
        End Get
        Set(value As Integer)
            ' Together with arti_InternArtikelnr this is the pair GetArtikel filters on, so
            ' altering either on a loaded row moves it away from the pair it was fetched by.
            If MyBase.GetIntegerValue("arti_Levnr") <> value Then
                MyBase.SetIntegerValue("arti_Levnr", value)
                MyBase.NotifyPropertyChanged("arti_Levnr")
            End If
        End Set
    End Property

    Public Property arti_ArtikelnrLev As String
        Get
            Return MyBase.GetStringValue("arti_ArtikelnrLev")
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so changing one to
            ' the other is not written or announced.
            If MyBase.GetStringValue("arti_ArtikelnrLev") <> value Then
                MyBase.SetStringValue("arti_ArtikelnrLev", value)
                MyBase.NotifyPropertyChanged("arti_ArtikelnrLev")
            End If
        End Set
    End Property

    Public Property arti_ArtikelgroepLev As Integer
        Get
            Return MyBase.GetIntegerValue("arti_ArtikelgroepLev")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("arti_ArtikelgroepLev") <> value Then
                MyBase.SetIntegerValue("arti_ArtikelgroepLev", value)
                MyBase.NotifyPropertyChanged("arti_ArtikelgroepLev")
            End If
        End Set
    End Property

    Public Property arti_Verpakkingseenheid As String
        Get
            Return MyBase.GetStringValue("arti_Verpakkingseenheid")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("arti_Verpakkingseenheid") <> value Then
                MyBase.SetStringValue("arti_Verpakkingseenheid", value)
                MyBase.NotifyPropertyChanged("arti_Verpakkingseenheid")
            End If
        End Set
    End Property

    Public Property arti_Verpakkingsfactor As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_Verpakkingsfactor")
        End Get
        Set(value As Decimal)
            ' Decimal equality ignores scale: with 1.0 stored, assigning 1.00 compares equal, so
            ' SetDecimalValue is not called and no notification is raised.
            If MyBase.GetDecimalValue("arti_Verpakkingsfactor") <> value Then
                MyBase.SetDecimalValue("arti_Verpakkingsfactor", value)
                MyBase.NotifyPropertyChanged("arti_Verpakkingsfactor")
            End If
        End Set
    End Property

    Public Property arti_Besteleenheid As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_Besteleenheid")
        End Get
        Set(value As Decimal)
            If MyBase.GetDecimalValue("arti_Besteleenheid") <> value Then
                MyBase.SetDecimalValue("arti_Besteleenheid", value)
                MyBase.NotifyPropertyChanged("arti_Besteleenheid")
            End If
        End Set
    End Property

    Public Property arti_Prijseenheid As Int16
        Get
            Return MyBase.GetShortValue("arti_Prijseenheid")
        End Get
        Set(value As Int16)
            ' The column is read through the 16-bit accessor, so only numbers from -32768 to 32767
            ' fit this property.
            If MyBase.GetShortValue("arti_Prijseenheid") <> value Then
                MyBase.SetShortValue("arti_Prijseenheid", value)
                MyBase.NotifyPropertyChanged("arti_Prijseenheid")
            End If
        End Set
    End Property

    Public Property arti_InkoopPrijs As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_InkoopPrijs")
        End Get
        Set(value As Decimal)
            ' Uses the same exact Decimal comparison as the other amounts: replacing 12.50 with
            ' 12.5 is no change, while replacing 12.50 with 12.51 writes and notifies.
            If MyBase.GetDecimalValue("arti_InkoopPrijs") <> value Then
                MyBase.SetDecimalValue("arti_InkoopPrijs", value)
                MyBase.NotifyPropertyChanged("arti_InkoopPrijs")
            End If
        End Set
    End Property

    Public Property arti_Valuta As String
        Get
            Return MyBase.GetStringValue("arti_Valuta")
        End Get
        Set(value As String)
            If MyBase.GetStringValue("arti_Valuta") <> value Then
                MyBase.SetStringValue("arti_Valuta", value)
                MyBase.NotifyPropertyChanged("arti_Valuta")
            End If
        End Set
    End Property

    Public Property arti_InkoopHandelsKorting As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_InkoopHandelsKorting")
        End Get
        Set(value As Decimal)
            If MyBase.GetDecimalValue("arti_InkoopHandelsKorting") <> value Then
                MyBase.SetDecimalValue("arti_InkoopHandelsKorting", value)
                MyBase.NotifyPropertyChanged("arti_InkoopHandelsKorting")
            End If
        End Set
    End Property

    Public Property arti_StatieGeldInternArtikelnr As Integer
        Get
            Return MyBase.GetIntegerValue("arti_StatieGeldInternArtikelnr")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("arti_StatieGeldInternArtikelnr") <> value Then
                MyBase.SetIntegerValue("arti_StatieGeldInternArtikelnr", value)
                MyBase.NotifyPropertyChanged("arti_StatieGeldInternArtikelnr")
            End If
        End Set
    End Property

    Public Property arti_StatieGeld As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_StatieGeld")
        End Get
        Set(value As Decimal)
            If MyBase.GetDecimalValue("arti_StatieGeld") <> value Then
                MyBase.SetDecimalValue("arti_StatieGeld", value)
                MyBase.NotifyPropertyChanged("arti_StatieGeld")
            End If
        End Set
    End Property

    Public Property arti_VerwbijdrInternArtikelnr As Integer
        Get
            Return MyBase.GetIntegerValue("arti_VerwbijdrInternArtikelnr")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("arti_VerwbijdrInternArtikelnr") <> value Then
                MyBase.SetIntegerValue("arti_VerwbijdrInternArtikelnr", value)
                MyBase.NotifyPropertyChanged("arti_VerwbijdrInternArtikelnr")
            End If
        End Set
    End Property

    Public Property arti_Verwbijdr As Decimal
        Get
            Return MyBase.GetDecimalValue("arti_Verwbijdr")
        End Get
        Set(value As Decimal)
            If MyBase.GetDecimalValue("arti_Verwbijdr") <> value Then
                MyBase.SetDecimalValue("arti_Verwbijdr", value)
                MyBase.NotifyPropertyChanged("arti_Verwbijdr")
            End If
        End Set
    End Property

    Public Property TmsCreate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsCreate")
        End Get
        Set(value As Date)
            ' DateTime comparison looks only at ticks, not Kind, so a local and a UTC value with
            ' the same ticks count as equal and are skipped.
            If MyBase.GetDateTimeValue("TmsCreate") <> value Then
                MyBase.SetDateTimeValue("TmsCreate", value)
                MyBase.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property TmsUpdate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As Date)
            If MyBase.GetDateTimeValue("TmsUpdate") <> value Then
                MyBase.SetDateTimeValue("TmsUpdate", value)
                MyBase.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property Uid As Int16
        Get
            Return MyBase.GetShortValue("Uid")
        End Get
        Set(value As Int16)
            ' Uses the same short accessors as arti_Prijseenheid, so the same -32768 to 32767
            ' range applies.
            If MyBase.GetShortValue("Uid") <> value Then
                MyBase.SetShortValue("Uid", value)
                MyBase.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Takes no DataRow, so values are set property by property rather than loaded from a query.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' GetArtikel uses this constructor to wrap the first matching row of its query.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub


End Class
