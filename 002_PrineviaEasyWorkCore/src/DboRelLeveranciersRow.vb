' Maps a RelLeveranciers supplier row onto typed properties through the ExtDataRowMapper base,
' with the same get-compare-set-notify pattern for each column. Unlike the header mapper, these
' setters have no OverwriteMode escape, so an unchanged value is never written or announced.
' GetByLevnr loads one supplier by number, using a connection string the caller supplies.
' lev_LeverSoortExt builds display text by querying the RelLeversrt table on every read, through
' the main connection string from EwConfigManager. That query therefore runs on a connection that
' may differ from the one used to load the row.
Imports Prinevia.QuickORM

<Serializable()> _
Public Class DboRelLeveranciersRow
    Inherits ExtDataRowMapper(Of DboRelLeveranciersRow)

    ''' <summary>
    ''' Shared members cannot be overridden, so Shadows only hides a base EmptyType when the call
    ''' goes through DboRelLeveranciersRow. A call made through ExtDataRowMapper still reaches the
    ''' base version.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As System.Type
        Return GetType(DboRelLeveranciersRow)
    End Function

    ''' <summary>
    ''' Returns the supplier whose lev_Leveranciernr equals levnr, or Nothing when no row matches,
    ''' so callers must test the result before reading any property. The query has no ORDER BY, so
    ''' if several rows share the number, only the first row the database returns is used.
    ''' </summary>
    Public Shared Function GetByLevnr(ByVal connectionString As String, ByVal levnr As Integer) As DboRelLeveranciersRow
        ' Built with the single-argument constructor. The connection string is assigned on the
        ' next line and must be in place before GetFirstDataRow runs the query.
        Dim sqlCmd As New ExtSqlCommand("SELECT * FROM RelLeveranciers WHERE lev_Leveranciernr = @levnr")
        sqlCmd.ConnectionString = connectionString
        sqlCmd.AddSqlParameter("@levnr", levnr)
        Dim dr As DataRow = sqlCmd.GetFirstDataRow
        If (dr IsNot Nothing) Then
            ' The returned mapper wraps the fetched DataRow, so its properties read that row's
            ' columns.
            Return New DboRelLeveranciersRow(dr)
        End If
        Return Nothing
    End Function

#Region "Properties"

    ''' <summary>
    ''' Field [RelLeveranciers.lev_Leveranciernr]
    ''' </summary>
    Public Property lev_Leveranciernr() As Integer
        Get
            Return MyBase.GetIntegerValue("lev_Leveranciernr")
        End Get
        Set(ByVal value As Integer)
            ' The value is written and announced only when it differs from the stored one.
            ' Re-assigning the same number has no effect.
            If (MyBase.GetIntegerValue("lev_Leveranciernr") <> value) Then
                MyBase.SetIntegerValue("lev_Leveranciernr", value)
                NotifyPropertyChanged("lev_Leveranciernr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [RelLeveranciers.lev_Relatienr]
    ''' </summary>
    Public Property lev_Relatienr() As Integer
        Get
            Return MyBase.GetIntegerValue("lev_Relatienr")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("lev_Relatienr") <> value) Then
                MyBase.SetIntegerValue("lev_Relatienr", value)
                NotifyPropertyChanged("lev_Relatienr")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Leverancierbeschrijving]
    ''' </summary>
    Public Property lev_Leverancierbeschrijving() As String
        Get
            Return MyBase.GetStringValue("lev_Leverancierbeschrijving")
        End Get
        Set(ByVal value As String)
            ' VB's <> on strings treats Nothing and an empty string as equal, so setting "" over
            ' Nothing, or the reverse, is skipped. The comparison follows the file's Option
            ' Compare setting and is case-sensitive under the default Binary.
            If (MyBase.GetStringValue("lev_Leverancierbeschrijving") <> value) Then
                MyBase.SetStringValue("lev_Leverancierbeschrijving", value)
                NotifyPropertyChanged("lev_Leverancierbeschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_KlantnrBijLeverancier]
    ''' </summary>
    Public Property lev_KlantnrBijLeverancier() As String
        Get
            Return MyBase.GetStringValue("lev_KlantnrBijLeverancier")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("lev_KlantnrBijLeverancier") <> value) Then
                MyBase.SetStringValue("lev_KlantnrBijLeverancier", value)
                NotifyPropertyChanged("lev_KlantnrBijLeverancier")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Betaalblokkade]
    ''' </summary>
    Public Property lev_Betaalblokkade() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_Betaalblokkade")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_Betaalblokkade") <> value) Then
                MyBase.SetBooleanValue("lev_Betaalblokkade", value)
                NotifyPropertyChanged("lev_Betaalblokkade")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Krediettermijn]
    ''' </summary>
    Public Property lev_Krediettermijn() As Short
        Get
            ' Short columns: a value must fit -32768..32767 before it can reach the setter.
            Return MyBase.GetShortValue("lev_Krediettermijn")
        End Get
        Set(ByVal value As Short)
            If (MyBase.GetShortValue("lev_Krediettermijn") <> value) Then
                MyBase.SetShortValue("lev_Krediettermijn", value)
                NotifyPropertyChanged("lev_Krediettermijn")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_BetalingsKortingDagen]
    ''' </summary>
    Public Property lev_BetalingsKortingDagen() As Short
        Get
            Return MyBase.GetShortValue("lev_BetalingsKortingDagen")
        End Get
        Set(ByVal value As Short)
            If (MyBase.GetShortValue("lev_BetalingsKortingDagen") <> value) Then
                MyBase.SetShortValue("lev_BetalingsKortingDagen", value)
                NotifyPropertyChanged("lev_BetalingsKortingDagen")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_BetalingsKortingPercentage]
    ''' </summary>
    Public Property lev_BetalingsKortingPercentage() As Decimal
        Get
            Return MyBase.GetDecimalValue("lev_BetalingsKortingPercentage")
        End Get
        Set(ByVal value As Decimal)
            ' Decimal comparison is by value, so 2.5 and 2.50 are equal and a change of scale
            ' alone writes nothing.
            If (MyBase.GetDecimalValue("lev_BetalingsKortingPercentage") <> value) Then
                MyBase.SetDecimalValue("lev_BetalingsKortingPercentage", value)
                NotifyPropertyChanged("lev_BetalingsKortingPercentage")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_KredietBeperkingDagen]
    ''' </summary>
    Public Property lev_KredietBeperkingDagen() As Short
        Get
            Return MyBase.GetShortValue("lev_KredietBeperkingDagen")
        End Get
        Set(ByVal value As Short)
            If (MyBase.GetShortValue("lev_KredietBeperkingDagen") <> value) Then
                MyBase.SetShortValue("lev_KredietBeperkingDagen", value)
                NotifyPropertyChanged("lev_KredietBeperkingDagen")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_KredietBeperkingPercentage]
    ''' </summary>
    Public Property lev_KredietBeperkingPercentage() As Decimal
        Get
            Return MyBase.GetDecimalValue("lev_KredietBeperkingPercentage")
        End Get
        Set(ByVal value As Decimal)
            If (MyBase.GetDecimalValue("lev_KredietBeperkingPercentage") <> value) Then
                MyBase.SetDecimalValue("lev_KredietBeperkingPercentage", value)
                NotifyPropertyChanged("lev_KredietBeperkingPercentage")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_ValutaIsoCode]
    ''' </summary>
    Public Property lev_ValutaIsoCode() As String
        Get
            Return MyBase.GetStringValue("lev_ValutaIsoCode")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("lev_ValutaIsoCode") <> value) Then
                MyBase.SetStringValue("lev_ValutaIsoCode", value)
                NotifyPropertyChanged("lev_ValutaIsoCode")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_LeverSoort]
    ''' </summary>
    Public Property lev_LeverSoort() As Short
        Get
            Return MyBase.GetShortValue("lev_LeverSoort")
        End Get
        Set(ByVal value As Short)
            If (MyBase.GetShortValue("lev_LeverSoort") <> value) Then
                MyBase.SetShortValue("lev_LeverSoort", value)
                NotifyPropertyChanged("lev_LeverSoort")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only display text built by a database query on every access and never cached. Reading
    ''' it for many suppliers therefore runs one SELECT per supplier. The lookup uses
    ''' EwConfigManager's main connection string whatever connection the row came from.
    ''' </summary>
    Public ReadOnly Property lev_LeverSoortExt As String
        Get
            ' SELECT Leverancier info
            Dim sqlCmd As New ExtSqlCommand("SELECT levs_Omschrijving FROM RelLeversrt WHERE levs_Kodeleversrt = @leversoort", False, EwConfigManager.Instance.MainConnectionString)
            ' The Short code is widened with CInt to an Integer parameter for the match on
            ' levs_Kodeleversrt.
            sqlCmd.AddSqlParameter("leversoort", CInt(MyBase.GetShortValue("lev_LeverSoort")))
            Dim dr As DataRow = sqlCmd.GetFirstDataRow
            If (dr IsNot Nothing) Then
                ' Example: lev_LeverSoort 4 with description Onderdelen gives "4 - Onderdelen". A
                ' DBNull description turns into an empty string through ToString, giving "4 - ".
                Return MyBase.GetShortValue("lev_LeverSoort").ToString & " - " & dr("levs_Omschrijving").ToString
            End If
            ' When RelLeversrt has no matching row, or the command returns nothing, only the bare
            ' code is returned, for example "4".
            Return MyBase.GetShortValue("lev_LeverSoort").ToString
        End Get
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Actief]
    ''' </summary>
    Public Property lev_Actief() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_Actief")
        End Get
        Set(ByVal value As Boolean)
            ' Boolean flags follow the same only-on-change rule, so toggling to the current value
            ' raises no event.
            If (MyBase.GetBooleanValue("lev_Actief") <> value) Then
                MyBase.SetBooleanValue("lev_Actief", value)
                NotifyPropertyChanged("lev_Actief")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Kladblok]
    ''' </summary>
    Public Property lev_Kladblok() As String
        Get
            Return MyBase.GetStringValue("lev_Kladblok")
        End Get
        Set(ByVal value As String)
            ' The notepad strings use the same VB string comparison, so replacing Nothing with ""
            ' is not treated as an edit.
            If (MyBase.GetStringValue("lev_Kladblok") <> value) Then
                MyBase.SetStringValue("lev_Kladblok", value)
                NotifyPropertyChanged("lev_Kladblok")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_KladblokFinancieel]
    ''' </summary>
    Public Property lev_KladblokFinancieel() As String
        Get
            Return MyBase.GetStringValue("lev_KladblokFinancieel")
        End Get
        Set(ByVal value As String)
            If (MyBase.GetStringValue("lev_KladblokFinancieel") <> value) Then
                MyBase.SetStringValue("lev_KladblokFinancieel", value)
                NotifyPropertyChanged("lev_KladblokFinancieel")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_BackorderMogelijk]
    ''' </summary>
    Public Property lev_BackorderMogelijk() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_BackorderMogelijk")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_BackorderMogelijk") <> value) Then
                MyBase.SetBooleanValue("lev_BackorderMogelijk", value)
                NotifyPropertyChanged("lev_BackorderMogelijk")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_PartsnetLeveranciernr]
    ''' </summary>
    Public Property lev_PartsnetLeveranciernr() As Integer
        Get
            Return MyBase.GetIntegerValue("lev_PartsnetLeveranciernr")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("lev_PartsnetLeveranciernr") <> value) Then
                MyBase.SetIntegerValue("lev_PartsnetLeveranciernr", value)
                NotifyPropertyChanged("lev_PartsnetLeveranciernr")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_OrderrefVerplicht]
    ''' </summary>
    Public Property lev_OrderrefVerplicht() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_OrderrefVerplicht")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_OrderrefVerplicht") <> value) Then
                MyBase.SetBooleanValue("lev_OrderrefVerplicht", value)
                NotifyPropertyChanged("lev_OrderrefVerplicht")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Incasso]
    ''' </summary>
    Public Property lev_Incasso() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_Incasso")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_Incasso") <> value) Then
                MyBase.SetBooleanValue("lev_Incasso", value)
                NotifyPropertyChanged("lev_Incasso")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_GrootboekCodering]
    ''' </summary>
    Public Property lev_GrootboekCodering() As Integer
        Get
            Return MyBase.GetIntegerValue("lev_GrootboekCodering")
        End Get
        Set(ByVal value As Integer)
            If (MyBase.GetIntegerValue("lev_GrootboekCodering") <> value) Then
                MyBase.SetIntegerValue("lev_GrootboekCodering", value)
                NotifyPropertyChanged("lev_GrootboekCodering")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_IcvToepassen]
    ''' </summary>
    Public Property lev_IcvToepassen() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_IcvToepassen")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_IcvToepassen") <> value) Then
                MyBase.SetBooleanValue("lev_IcvToepassen", value)
                NotifyPropertyChanged("lev_IcvToepassen")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_MinOrderBedrag]
    ''' </summary>
    Public Property lev_MinOrderBedrag() As Decimal
        Get
            Return MyBase.GetDecimalValue("lev_MinOrderBedrag")
        End Get
        Set(ByVal value As Decimal)
            If (MyBase.GetDecimalValue("lev_MinOrderBedrag") <> value) Then
                MyBase.SetDecimalValue("lev_MinOrderBedrag", value)
                NotifyPropertyChanged("lev_MinOrderBedrag")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_Bestelvoorkeur]
    ''' </summary>
    Public Property lev_Bestelvoorkeur() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_Bestelvoorkeur")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_Bestelvoorkeur") <> value) Then
                MyBase.SetBooleanValue("lev_Bestelvoorkeur", value)
                NotifyPropertyChanged("lev_Bestelvoorkeur")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_GoedOntInkPrijsUpd]
    ''' </summary>
    Public Property lev_GoedOntInkPrijsUpd() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_GoedOntInkPrijsUpd")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_GoedOntInkPrijsUpd") <> value) Then
                MyBase.SetBooleanValue("lev_GoedOntInkPrijsUpd", value)
                NotifyPropertyChanged("lev_GoedOntInkPrijsUpd")
            End If
        End Set
    End Property

    ''' <summary>
    '''Field [RelLeveranciers.lev_GoedOntVerkPrijsUpd]
    ''' </summary>
    Public Property lev_GoedOntVerkPrijsUpd() As Boolean
        Get
            Return MyBase.GetBooleanValue("lev_GoedOntVerkPrijsUpd")
        End Get
        Set(ByVal value As Boolean)
            If (MyBase.GetBooleanValue("lev_GoedOntVerkPrijsUpd") <> value) Then
                MyBase.SetBooleanValue("lev_GoedOntVerkPrijsUpd", value)
                NotifyPropertyChanged("lev_GoedOntVerkPrijsUpd")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Field [RelLeveranciers.TmsCreate]
    ''' </summary>
    Public Property TmsCreate() As DateTime
        Get
            ' TmsCreate and TmsUpdate are plain columns here too. The setter stores whatever it is
            ' given and stamps nothing itself.
            Return MyBase.GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As DateTime)
            If (MyBase.GetDateTimeValue("TmsCreate") <> value) Then
                MyBase.SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [RelLeveranciers.TmsUpdate]
    ''' </summary>
    Public Property TmsUpdate() As DateTime
        Get
            Return MyBase.GetDateTimeValue("TmsUpdate")
        End Get
        Set(ByVal value As DateTime)
            If (MyBase.GetDateTimeValue("TmsUpdate") <> value) Then
                MyBase.SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Field [RelLeveranciers.Uid]
    ''' </summary>
    Public Property Uid() As Short
        Get
            Return MyBase.GetShortValue("Uid")
        End Get
        Set(ByVal value As Short)
            ' Uid is a Short like the other small codes, with the same range limit.
            If (MyBase.GetShortValue("Uid") <> value) Then
                MyBase.SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Calls the base without a DataRow. What the getters return until values are set is decided by
    ''' ExtDataRowMapper.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' GetByLevnr uses this form to wrap the row it fetched.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub


End Class
