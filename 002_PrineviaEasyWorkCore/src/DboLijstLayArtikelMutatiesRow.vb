' Maps rows of LijstLayArtikelMutaties onto a bindable row object whose typed properties read and
' write named columns through the ExtDataRowMapper base. The shared GetVoorraadMutaties method
' first refreshes a shared user-name dictionary. It then runs a parameterized query filtered by
' branch number, internal article number, date range and, optionally, mutation codes, and wraps
' each resulting DataRow through the DataRow constructor. Computed display properties (Relatie,
' Gebruikersnaam, MutatieCodeString, CodeVoorraadString) build text from the column properties.
' Gebruikersnaam depends on the dictionary filled by the latest query, so it yields empty text
' while that dictionary is Nothing.
Imports System.ComponentModel
Imports Prinevia.Common
Imports Prinevia.QuickORM

<Serializable()>
Public Class DboLijstLayArtikelMutatiesRow
    Inherits ExtDataRowMapper(Of DboLijstLayArtikelMutatiesRow)

    ''' <summary>
    ''' Gives callers the row type without needing an instance; the returned value is always this
    ''' class.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboLijstLayArtikelMutatiesRow)
    End Function

#Region " Extra fields "

    ''' <summary>
    ''' Returns an empty list, not Nothing, when the mutation query yields no DataTable. The
    ''' user-name dictionary is replaced before the mutation query runs, so rows handed out by an
    ''' earlier call read the new names from then on.
    ''' </summary>
    Public Shared Function GetVoorraadMutaties(connectionstring As String, filiaalnr As Integer, internArtikelnr As Integer,
                                               datumVan As DateTime, datumTot As DateTime, mutatiecodes As List(Of SoortMutatie)) As BindingList(Of DboLijstLayArtikelMutatiesRow)
        Dim res As New BindingList(Of DboLijstLayArtikelMutatiesRow)
        ' The name cache is reloaded on every call from the given connection string, so
        ' users added afterwards are shown as well.
        Dim gebruikersnamen = New Dictionary(Of Integer, String)
        Dim dt = New ExtSqlCommand("SELECT gebr_UserId, gebr_Naam FROM OptieGebruikers", False, connectionstring).GetDataTable
        ' If the query returns Nothing, the dictionary stays empty and the load is tried
        ' again on the next call.
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                ' Null ids become -1 and null names become empty strings. Dictionary.Add throws
                ' ArgumentException on a repeated key, so two users with the same id, or two with
                ' a null id, end the whole call before any mutations are read.
                gebruikersnamen.Add(ConvertFunctions.FixDBNullInt(dr.Item("gebr_UserId"), -1), ConvertFunctions.FixDBNullString(dr.Item("gebr_Naam"), ""))
            Next
        End If
        ' The dictionary is filled locally and assigned in one step, so this method never leaves
        ' the shared field pointing at a half-filled dictionary.
        m_Gebruikersnamen = gebruikersnamen

        ' The command starts with empty text; its text is assigned only after the optional
        ' mutation-code condition has been appended to cmd_text.
        Dim cmd = New ExtSqlCommand("", False, connectionstring)
        ' BETWEEN includes both bounds, so a mutation dated exactly datumTot is returned; when
        ' datumVan is later than datumTot no rows match.
        Dim cmd_text = "SELECT * FROM LijstLayArtikelMutaties WHERE artm_Filiaalnr = @filiaalnr AND artm_InternArtikelnr = @internartikelnr AND artm_Datum BETWEEN @datumvan AND @datumtot"
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@internartikelnr", internArtikelnr)
        cmd.AddSqlParameter("@datumvan", datumVan)
        cmd.AddSqlParameter("@datumtot", datumTot)

        ' Nothing or an empty list adds no condition on artm_Mutcode, so mutations of every code
        ' are returned.
        If mutatiecodes IsNot Nothing AndAlso mutatiecodes.Count > 0 Then
            Dim sstr = ""
            ExtSqlGlobalFunctions.AddStr(cmd_text, " AND ( ")
            For Each mutC As DboLijstLayArtikelMutatiesRow.SoortMutatie In mutatiecodes
                ' sstr is empty on the first pass, so the OR separator is placed only between
                ' conditions, never before the first one.
                If Not String.IsNullOrEmpty(sstr) Then
                    ExtSqlGlobalFunctions.AddStr(sstr, " OR ")
                End If
                ' Each code gets a parameter named after its enum member. For example, Inkoop and
                ' Correctie give the clause ( artm_Mutcode = @Inkoop OR artm_Mutcode = @Correctie
                ' ), with @Inkoop bound to 0 and @Correctie bound to 2.
                ExtSqlGlobalFunctions.AddStr(sstr, " artm_Mutcode = @" & mutC.ToString)
                ' The Short enum value is converted to Integer before it is bound as the parameter
                ' value.
                cmd.AddSqlParameter("@" & mutC.ToString, CType(mutC, Integer))
            Next
            ExtSqlGlobalFunctions.AddStr(cmd_text, sstr)
            ExtSqlGlobalFunctions.AddStr(cmd_text, " ) ")
        End If
        cmd.CommandText = cmd_text
        Dim dataTable = cmd.GetDataTable()
        If dataTable IsNot Nothing Then
            For Each dataRow As DataRow In dataTable.Rows
                ' Each DataRow is wrapped through the DataRow constructor, so the column
                ' properties below read that row's values.
                Dim _row = New DboLijstLayArtikelMutatiesRow(dataRow)
                res.Add(_row)
            Next
        End If
        Return res
    End Function

    ''' <summary>
    ''' Shared by all rows, so each row's Gebruikersnaam reads the names loaded by the latest
    ''' GetVoorraadMutaties call.
    ''' </summary>
    Public Shared m_Gebruikersnamen As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Values stored in artm_Mutcode; the member names also serve as the SQL parameter names in
    ''' GetVoorraadMutaties and as the text shown by MutatieCodeString.
    ''' </summary>
    Public Enum SoortMutatie As Short
        Inkoop = 0
        Verkoop = 1
        Correctie = 2
    End Enum

    ''' <summary>
    ''' A customer number above zero takes precedence over a supplier number. The chosen number is
    ''' zero-padded to eight digits and followed by rel_Naam; for example, artm_Klantnr 1234 gives
    ''' "00001234 " plus the name. When both are zero or negative the result is an empty string.
    ''' </summary>
    Public ReadOnly Property Relatie As String
        Get
            If ConvertFunctions.FixDBNullInt(artm_Klantnr, 0) > 0 Then
                Return artm_Klantnr.ToString("00000000") & " " & rel_Naam
            ElseIf ConvertFunctions.FixDBNullInt(artm_Levernr, 0) > 0 Then
                Return artm_Levernr.ToString("00000000") & " " & rel_Naam
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Looks up artm_Verkopernr in the shared dictionary. An unknown number, or a dictionary that
    ''' is still Nothing, yields an empty string rather than an exception. A number of -1 matches a
    ''' user whose id was stored as null.
    ''' </summary>
    Public ReadOnly Property Gebruikersnaam As String
        Get
            If m_Gebruikersnamen IsNot Nothing Then
                If m_Gebruikersnamen.ContainsKey(artm_Verkopernr) Then
                    Return m_Gebruikersnamen.Item(artm_Verkopernr)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property MutatieCodeString As String
        Get
            ' Enum.ToString gives the member name for 0, 1 or 2; any other stored code comes back
            ' as its number, so 5 gives "5".
            Return CType(artm_Mutcode, DboLijstLayArtikelMutatiesRow.SoortMutatie).ToString
        End Get
    End Property

    Public ReadOnly Property CodeVoorraadString As String
        Get
            ' Only a positive value gives "ja"; zero and negative values give "Nee".
            If artm_kode_voorraad > 0 Then
                Return "ja"
            Else
                Return "Nee"
            End If
        End Get
    End Property


#End Region

#Region " Original fields "

    ''' <summary>
    ''' Every column property below follows one pattern. The getter reads the named column through
    ''' the base class. The setter writes the value and calls NotifyPropertyChanged only when the
    ''' value differs or OverwriteMode is set, so assigning an unchanged value raises no
    ''' notification.
    ''' </summary>
    Public Property artm_Filiaalnr() As Short
        Get
            Return GetShortValue("artm_Filiaalnr")
        End Get
        Set (value As Short)
            If GetShortValue("artm_Filiaalnr") <> value Or OverwriteMode Then
                SetShortValue("artm_Filiaalnr", value)
                NotifyPropertyChanged("artm_Filiaalnr")
            End If
        End Set
    End Property

    Public Property artm_InternArtikelnr() As Integer
        Get
            Return GetIntegerValue("artm_InternArtikelnr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_InternArtikelnr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_InternArtikelnr", value)
                NotifyPropertyChanged("artm_InternArtikelnr")
            End If
        End Set
    End Property

    Public Property artm_Artikelnr() As String
        Get
            Return GetStringValue("artm_Artikelnr")
        End Get
        Set (value As String)
            ' String.Equals here is ordinal and case-sensitive, so a change only in letter case
            ' counts as a change and is written; Nothing and an empty string also count as
            ' different.
            If Not String.Equals(GetStringValue("artm_Artikelnr"), value) Or OverwriteMode Then
                SetStringValue("artm_Artikelnr", value)
                NotifyPropertyChanged("artm_Artikelnr")
            End If
        End Set
    End Property

    Public Property artm_Omschrijving() As String
        Get
            Return GetStringValue("artm_Omschrijving")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artm_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("artm_Omschrijving", value)
                NotifyPropertyChanged("artm_Omschrijving")
            End If
        End Set
    End Property

    Public Property artm_VoorraadNaMutatie() As Decimal
        Get
            Return GetDecimalValue("artm_VoorraadNaMutatie")
        End Get
        Set (value As Decimal)
            If GetDecimalValue("artm_VoorraadNaMutatie") <> value Or OverwriteMode Then
                SetDecimalValue("artm_VoorraadNaMutatie", value)
                NotifyPropertyChanged("artm_VoorraadNaMutatie")
            End If
        End Set
    End Property

    Public Property artm_Datum() As Date
        Get
            Return GetDateTimeValue("artm_Datum")
        End Get
        Set (value As Date)
            If GetDateTimeValue("artm_Datum") <> value Or OverwriteMode Then
                SetDateTimeValue("artm_Datum", value)
                NotifyPropertyChanged("artm_Datum")
            End If
        End Set
    End Property

    Public Property artm_Volgnr() As Integer
        Get
            Return GetIntegerValue("artm_Volgnr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_Volgnr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_Volgnr", value)
                NotifyPropertyChanged("artm_Volgnr")
            End If
        End Set
    End Property

    Public Property artm_Aantal() As Decimal
        Get
            Return GetDecimalValue("artm_Aantal")
        End Get
        Set (value As Decimal)
            If GetDecimalValue("artm_Aantal") <> value Or OverwriteMode Then
                SetDecimalValue("artm_Aantal", value)
                NotifyPropertyChanged("artm_Aantal")
            End If
        End Set
    End Property

    Public Property artm_Mutatieprijs() As Decimal
        Get
            Return GetDecimalValue("artm_Mutatieprijs")
        End Get
        Set (value As Decimal)
            If GetDecimalValue("artm_Mutatieprijs") <> value Or OverwriteMode Then
                SetDecimalValue("artm_Mutatieprijs", value)
                NotifyPropertyChanged("artm_Mutatieprijs")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read by Relatie, which shows this number whenever it is above zero.
    ''' </summary>
    Public Property artm_Klantnr() As Integer
        Get
            Return GetIntegerValue("artm_Klantnr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_Klantnr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_Klantnr", value)
                NotifyPropertyChanged("artm_Klantnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used by Relatie only when artm_Klantnr is not above zero.
    ''' </summary>
    Public Property artm_Levernr() As Integer
        Get
            Return GetIntegerValue("artm_Levernr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_Levernr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_Levernr", value)
                NotifyPropertyChanged("artm_Levernr")
            End If
        End Set
    End Property

    Public Property artm_Dokumentnr() As Integer
        Get
            Return GetIntegerValue("artm_Dokumentnr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_Dokumentnr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_Dokumentnr", value)
                NotifyPropertyChanged("artm_Dokumentnr")
            End If
        End Set
    End Property

    Public Property artm_GIP() As Decimal
        Get
            Return GetDecimalValue("artm_GIP")
        End Get
        Set (value As Decimal)
            If GetDecimalValue("artm_GIP") <> value Or OverwriteMode Then
                SetDecimalValue("artm_GIP", value)
                NotifyPropertyChanged("artm_GIP")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as Short to match the SoortMutatie enum; MutatieCodeString turns it into the member
    ''' name.
    ''' </summary>
    Public Property artm_Mutcode() As Short
        Get
            Return GetShortValue("artm_Mutcode")
        End Get
        Set (value As Short)
            If GetShortValue("artm_Mutcode") <> value Or OverwriteMode Then
                SetShortValue("artm_Mutcode", value)
                NotifyPropertyChanged("artm_Mutcode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CodeVoorraadString renders this as "ja" when positive and "Nee" otherwise.
    ''' </summary>
    Public Property artm_kode_voorraad() As Short
        Get
            Return GetShortValue("artm_kode_voorraad")
        End Get
        Set (value As Short)
            If GetShortValue("artm_kode_voorraad") <> value Or OverwriteMode Then
                SetShortValue("artm_kode_voorraad", value)
                NotifyPropertyChanged("artm_kode_voorraad")
            End If
        End Set
    End Property

    Public Property artm_PrijsEenheid() As Short
        Get
            Return GetShortValue("artm_PrijsEenheid")
        End Get
        Set (value As Short)
            If GetShortValue("artm_PrijsEenheid") <> value Or OverwriteMode Then
                SetShortValue("artm_PrijsEenheid", value)
                NotifyPropertyChanged("artm_PrijsEenheid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Key into the shared user-name dictionary read by Gebruikersnaam.
    ''' </summary>
    Public Property artm_Verkopernr() As Integer
        Get
            Return GetIntegerValue("artm_Verkopernr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artm_Verkopernr") <> value Or OverwriteMode Then
                SetIntegerValue("artm_Verkopernr", value)
                NotifyPropertyChanged("artm_Verkopernr")
            End If
        End Set
    End Property

    Public Property lev_Naam() As String
        Get
            Return GetStringValue("lev_Naam")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("lev_Naam"), value) Or OverwriteMode Then
                SetStringValue("lev_Naam", value)
                NotifyPropertyChanged("lev_Naam")
            End If
        End Set
    End Property

    Public Property kla_Naam() As String
        Get
            Return GetStringValue("kla_Naam")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("kla_Naam"), value) Or OverwriteMode Then
                SetStringValue("kla_Naam", value)
                NotifyPropertyChanged("kla_Naam")
            End If
        End Set
    End Property

    Public Property artg_Artikelgroep() As Integer
        Get
            Return GetIntegerValue("artg_Artikelgroep")
        End Get
        Set (value As Integer)
            If GetIntegerValue("artg_Artikelgroep") <> value Or OverwriteMode Then
                SetIntegerValue("artg_Artikelgroep", value)
                NotifyPropertyChanged("artg_Artikelgroep")
            End If
        End Set
    End Property

    Public Property artg_Omschrijving() As String
        Get
            Return GetStringValue("artg_Omschrijving")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artg_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("artg_Omschrijving", value)
                NotifyPropertyChanged("artg_Omschrijving")
            End If
        End Set
    End Property

    Public Property arta_Assortimentsgroep() As Integer
        Get
            Return GetIntegerValue("arta_Assortimentsgroep")
        End Get
        Set (value As Integer)
            If GetIntegerValue("arta_Assortimentsgroep") <> value Or OverwriteMode Then
                SetIntegerValue("arta_Assortimentsgroep", value)
                NotifyPropertyChanged("arta_Assortimentsgroep")
            End If
        End Set
    End Property

    Public Property arta_Omschrijving() As String
        Get
            Return GetStringValue("arta_Omschrijving")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("arta_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("arta_Omschrijving", value)
                NotifyPropertyChanged("arta_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Name appended by Relatie after the padded customer or supplier number.
    ''' </summary>
    Public Property rel_Naam() As String
        Get
            Return GetStringValue("rel_Naam")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("rel_Naam"), value) Or OverwriteMode Then
                SetStringValue("rel_Naam", value)
                NotifyPropertyChanged("rel_Naam")
            End If
        End Set
    End Property

    Public Property rel_LevKlanr() As Integer
        Get
            Return GetIntegerValue("rel_LevKlanr")
        End Get
        Set (value As Integer)
            If GetIntegerValue("rel_LevKlanr") <> value Or OverwriteMode Then
                SetIntegerValue("rel_LevKlanr", value)
                NotifyPropertyChanged("rel_LevKlanr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Column-backed text, kept apart from MutatieCodeString, which is computed from artm_Mutcode
    ''' rather than read from a column.
    ''' </summary>
    Public Property artm_MutcodeString() As String
        Get
            Return GetStringValue("artm_MutcodeString")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artm_MutcodeString"), value) Or OverwriteMode Then
                SetStringValue("artm_MutcodeString", value)
                NotifyPropertyChanged("artm_MutcodeString")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Column-backed text, kept apart from CodeVoorraadString, which is computed from
    ''' artm_kode_voorraad.
    ''' </summary>
    Public Property artm_Kode_voorraadString() As String
        Get
            Return GetStringValue("artm_Kode_voorraadString")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artm_Kode_voorraadString"), value) Or OverwriteMode Then
                SetStringValue("artm_Kode_voorraadString", value)
                NotifyPropertyChanged("artm_Kode_voorraadString")
            End If
        End Set
    End Property

    Public Property art_Produktsoort() As Integer
        Get
            Return GetIntegerValue("art_Produktsoort")
        End Get
        Set (value As Integer)
            If GetIntegerValue("art_Produktsoort") <> value Or OverwriteMode Then
                SetIntegerValue("art_Produktsoort", value)
                NotifyPropertyChanged("art_Produktsoort")
            End If
        End Set
    End Property

    Public Property artg_Merk() As String
        Get
            Return GetStringValue("artg_Merk")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artg_Merk"), value) Or OverwriteMode Then
                SetStringValue("artg_Merk", value)
                NotifyPropertyChanged("artg_Merk")
            End If
        End Set
    End Property

    Public Property artm_Kenteken() As String
        Get
            Return GetStringValue("artm_Kenteken")
        End Get
        Set (value As String)
            If Not String.Equals(GetStringValue("artm_Kenteken"), value) Or OverwriteMode Then
                SetStringValue("artm_Kenteken", value)
                NotifyPropertyChanged("artm_Kenteken")
            End If
        End Set
    End Property


#End Region

#Region " Constructor "

    ''' <summary>
    ''' Creates a row without a source DataRow.
    ''' </summary>
    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Used by GetVoorraadMutaties to wrap each row returned by the mutation query.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.new(dr)
    End Sub

#End Region

End Class
